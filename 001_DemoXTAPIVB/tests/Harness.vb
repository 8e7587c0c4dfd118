''' <summary>
''' Test helper: shows FormMain on a fresh database (its Shown handler connects), finds its
''' controls by name, answers its message and input boxes, and queues answers for the fake zenity
''' in tests/zenity.
''' </summary>
Public MustInherit Class FormTest
    Protected Form As FormMain
    Protected BoxesShown As New List(Of String)
    Private ReadOnly BoxAnswers As New Queue(Of String)
    Private ReadOnly Answered As New HashSet(Of Form)
    Private WithEvents Clock As New Timer With {.Interval = 50}

    <SetUp> Public Sub StartProgram()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XTAPI_DB", Path.Combine(folder, "xtapi.sqlite"))
        Environment.SetEnvironmentVariable("ZENITY_ANSWERS", Path.Combine(folder, "zenity"))
        BoxesShown.Clear()
        BoxAnswers.Clear()
        Clock.Start()
        Form = New FormMain()
        Form.Show()
        Pump()
    End Sub

    <TearDown> Public Sub CloseProgram()
        If Not Form.IsDisposed Then Form.Close()
        Clock.Stop()
    End Sub

    ''' <summary>Answers for the next boxes: a button's text, or the text to enter. Unanswered boxes are closed.</summary>
    Protected Sub Box(ParamArray answers As String())
        For Each answer In answers
            BoxAnswers.Enqueue(answer)
        Next
    End Sub

    ''' <summary>Lines that the next zenity dialogs print; CANCEL cancels.</summary>
    Protected Sub Zenity(ParamArray lines As String())
        File.AppendAllLines(Environment.GetEnvironmentVariable("ZENITY_ANSWERS"), lines)
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not dialog.Modal OrElse Not Answered.Add(dialog) Then Continue For
            BoxesShown.Add(dialog.Text)
            Dim answer As String = If(BoxAnswers.Count > 0, BoxAnswers.Dequeue(), Nothing)
            Dim input = dialog.Controls.OfType(Of TextBox)().FirstOrDefault()
            If answer Is Nothing Then
                dialog.Close()
            ElseIf input IsNot Nothing Then
                input.Text = answer
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
            Else
                dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
            End If
        Next
    End Sub

    Protected Sub Pump()
        For i = 1 To 5
            Application.DoEvents()
        Next
    End Sub

    Protected Function Find(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>Brings the tab page that holds the control to the front, as a user would.</summary>
    Private Sub Reach(control As Control)
        Dim page = control.Parent
        While page IsNot Nothing AndAlso TypeOf page IsNot TabPage
            page = page.Parent
        End While
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Pump()
    End Sub

    Protected Sub Click(name As String)
        Dim button = Find(Of Button)(name)
        Reach(button)
        button.Focus()
        button.PerformClick()
        Pump()
    End Sub

    ''' <summary>The second column of each row of a list view.</summary>
    Protected Function Rows(list As String) As List(Of String)
        Return Find(Of ListView)(list).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text).ToList()
    End Function

    ''' <summary>Selects the row whose second column holds text; gives its GUID.</summary>
    Protected Function Choose(list As String, text As String) As String
        Dim view = Find(Of ListView)(list)
        Reach(view)
        view.Focus()
        Dim item = view.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text.Contains(text))
        item.Selected = True
        Pump()
        Return item.Text
    End Function

    Protected Function Status() As String
        Return Find(Of Label)("lbStatus").Text
    End Function
End Class
