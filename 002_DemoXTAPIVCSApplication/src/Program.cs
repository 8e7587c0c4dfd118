/*
 * Runs FormMain as the program's main window, with visual styles, on an STA thread.
 */
using System;
using System.Windows.Forms;

namespace DemoXTAPIVCSApplication {
    static class Program {
        [STAThread]
        static void Main() {
            Application.EnableVisualStyles();
            Application.Run(new FormMain());
        }
    }
}
