using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using NUnit.Framework;

namespace DemoXTAPIVCSApplication {
    /// <summary>
    /// Test helper: shows FormMain on a fresh database (its Shown handler connects), finds its
    /// controls by name, answers its message and input boxes, and queues answers for the fake
    /// zenity in tests/zenity.
    /// </summary>
    public abstract class FormTest {
        protected FormMain Form;
        protected List<string> BoxesShown = new List<string>();
        readonly Queue<string> boxAnswers = new Queue<string>();
        readonly HashSet<Form> answered = new HashSet<Form>();
        readonly Timer clock = new Timer { Interval = 50 };

        protected FormTest() { clock.Tick += AnswerBoxes; }

        [SetUp] public void StartProgram() {
            string folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString());
            Directory.CreateDirectory(folder);
            Environment.SetEnvironmentVariable("XTAPI_DB", Path.Combine(folder, "xtapi.sqlite"));
            Environment.SetEnvironmentVariable("ZENITY_ANSWERS", Path.Combine(folder, "zenity"));
            BoxesShown.Clear();
            boxAnswers.Clear();
            clock.Start();
            Form = new FormMain();
            Form.Show();
            Pump();
        }

        [TearDown] public void CloseProgram() {
            if (!Form.IsDisposed) Form.Close();
            clock.Stop();
        }

        /// <summary>Answers for the next boxes: a button's text, or the text to enter. Unanswered boxes are closed.</summary>
        protected void Box(params string[] answers) { foreach (var answer in answers) boxAnswers.Enqueue(answer); }

        /// <summary>Lines that the next zenity dialogs print; CANCEL cancels.</summary>
        protected void Zenity(params string[] lines) { File.AppendAllLines(Environment.GetEnvironmentVariable("ZENITY_ANSWERS"), lines); }

        void AnswerBoxes(object sender, EventArgs e) {
            foreach (Form dialog in Application.OpenForms.Cast<Form>().ToList()) {
                if (!dialog.Modal || !answered.Add(dialog)) continue;
                BoxesShown.Add(dialog.Text);
                string answer = boxAnswers.Count > 0 ? boxAnswers.Dequeue() : null;
                var input = dialog.Controls.OfType<TextBox>().FirstOrDefault();
                if (answer == null) dialog.Close();
                else if (input != null) {
                    input.Text = answer;
                    dialog.Controls.OfType<Button>().First(b => b.Text == "OK").PerformClick();
                } else dialog.Controls.OfType<Button>().First(b => b.Text == answer).PerformClick();
            }
        }

        protected void Pump() { for (int i = 0; i < 5; i++) Application.DoEvents(); }

        protected T Find<T>(string name) where T : Control { return (T)Form.Controls.Find(name, true)[0]; }

        /// <summary>Brings the tab page that holds the control to the front, as a user would.</summary>
        void Reach(Control control) {
            Control page = control.Parent;
            while (page != null && !(page is TabPage)) page = page.Parent;
            if (page != null) ((TabControl)page.Parent).SelectedTab = (TabPage)page;
            Pump();
        }

        protected void Click(string name) {
            var button = Find<Button>(name);
            Reach(button);
            button.Focus();
            button.PerformClick();
            Pump();
        }

        /// <summary>The second column of each row of a list view.</summary>
        protected List<string> Rows(string list) {
            return Find<ListView>(list).Items.Cast<ListViewItem>().Select(i => i.SubItems[1].Text).ToList();
        }

        /// <summary>Selects the row whose second column holds text; gives its GUID.</summary>
        protected string Choose(string list, string text) {
            var view = Find<ListView>(list);
            Reach(view);
            view.Focus();
            var item = view.Items.Cast<ListViewItem>().First(i => i.SubItems[1].Text.Contains(text));
            item.Selected = true;
            Pump();
            return item.Text;
        }

        protected string Status() { return Find<Label>("lbStatus").Text; }
    }
}
