' Drives the program's windows as a user does. Each dialog is modal, so a timer on the test's
' thread answers it from inside the dialog's own message loop.
Friend Module Ui

    ' Answers the next modal dialogs that open, in turn, one action each.
    Sub Answer(ParamArray answers As Action(Of Form)())
        Dim before = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not before.Contains(x))
                               If f Is Nothing Then Return
                               t.Dispose()
                               If answers.Length > 1 Then Answer(answers.Skip(1).ToArray())
                               answers(0)(f)
                           End Sub
        t.Start()
    End Sub

    ' Answers a message box with result, after adding its text to messages. Mono never disposes
    ' the box, so it is freed from its owner here: its finalizer would lay out the owner at exit.
    Function Reply(messages As List(Of String), Optional result As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(m)
                   messages.Add(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m))
                   m.Owner = Nothing
                   m.DialogResult = result
               End Sub
    End Function

    ' Answers an open or save dialog: types into 'File name:', then clicks Open or Save.
    Function TypeFileName(name As String) As Action(Of Form)
        Return Sub(d)
                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = name
                   d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ' Form1 as My.MyApplication opens it, with the registration dialog cancelled: the trial.
    Function ShowForm1() As Form1
        Answer(Sub(reg) reg.DialogResult = DialogResult.Cancel)
        Global.DocHighlightTool.My.MyProject.Forms.Form1.Show()
        Return Global.DocHighlightTool.My.MyProject.Forms.Form1
    End Function

    Function NewFolder() As String
        Dim dir = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

End Module
