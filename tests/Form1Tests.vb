''' <summary>
''' xUnit tests that work Form1 and FrmFolder through their buttons and answer each modal dialog
''' (registration, message boxes, file and folder dialogs) with Answer, Reply, TypeFileName and
''' Choose. Most tests start from ShowForm1, the trial state with registration cancelled, and then
''' check ListBox1, the colour list and its preview, and the messages shown.
''' </summary>
Public Class Form1Tests

    <Fact>
    Sub StartOpensRegistrationThenTheWindow()
        Dim shown As Form = Nothing
        ' Form1 opens the registration dialog while it is being shown, so the answer must be
        ' queued before Show; cancelling it leaves the trial.
        Answer(Sub(reg)
                   shown = reg
                   reg.DialogResult = DialogResult.Cancel
               End Sub)
        Using f = Global.DocHighlightTool.My.MyProject.Forms.Form1
            f.Show()
            Assert.IsType(Of FrmReg)(shown)
            Assert.Equal("Word突出显示批量设置工具 - 1.31", f.Text)
            ' The nine entries follow the order of the cases in the Word stub's HighlightColor,
            ' from yellow first to gray last.
            Assert.Equal({"黄色", "红色", "深红色", "粉红色", "蓝色", "鲜绿色", "绿色", "青绿色", "灰色"}, f.CmbColor.Items.Cast(Of String)())
            Assert.Equal("黄色", f.CmbColor.Text)
            Assert.Equal(Color.Yellow, f.PictureBox1.BackColor)
            Assert.True(f.RbAddHighlight.Checked)
        End Using
    End Sub

    <Fact>
    Sub AddFilesListsEachFileOnce()
        Dim dir = NewFolder(), a = Path.Combine(dir, "a.docx"), b = Path.Combine(dir, "b.docx")
        File.WriteAllText(a, "")
        File.WriteAllText(b, "")
        Using f = ShowForm1()
            ' The open dialog takes several files as quoted names separated by spaces in one File
            ' name box.
            Answer(TypeFileName($"""{a}"" ""{b}"""))
            f.BtnAddFile.PerformClick()
            Assert.Equal({a, b}, f.ListBox1.Items.Cast(Of String)())
            ' Adding a file that is already listed leaves the list unchanged.
            Answer(TypeFileName(a))
            f.BtnAddFile.PerformClick()
            Assert.Equal({a, b}, f.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Sub DropListsWordFilesOnceOnly()
        ' These paths are never created and still get listed; the .txt file is dropped, and .DOCX
        ' is kept despite its case.
        Dim files = {"/d/a.doc", "/d/b.DOCX", "/d/c.txt"}
        Using f = ShowForm1()
            ' OnDragDrop is protected, so reflection raises the DragDrop event on ListBox1 without
            ' a real drag.
            Dim drop = Sub() GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.ListBox1,
                {New DragEventArgs(New DataObject(DataFormats.FileDrop, files), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
            drop()
            ' Dropping the same files a second time adds nothing.
            drop()
            Assert.Equal({"/d/a.doc", "/d/b.DOCX"}, f.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Sub RemoveTakesOnlyTheSelectedFile()
        Using f = ShowForm1()
            f.ListBox1.Items.AddRange({"/d/a.docx", "/d/b.docx", "/d/c.docx"})
            ' With nothing selected, Remove must leave the list alone rather than fail.
            f.ListBox1.SelectedIndex = -1
            f.BtnRemove.PerformClick()
            f.ListBox1.SelectedIndex = 1
            f.BtnRemove.PerformClick()
            Assert.Equal({"/d/a.docx", "/d/c.docx"}, f.ListBox1.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Sub ClearEmptiesTheListOnlyAfterYes()
        Dim messages As New List(Of String)
        Using f = ShowForm1()
            f.ListBox1.Items.AddRange({"/d/a.docx", "/d/b.docx"})
            ' Answering No keeps both entries, and the same confirmation is asked again before the
            ' Yes.
            Answer(Reply(messages, DialogResult.No))
            f.btnClear.PerformClick()
            Assert.Equal(2, f.ListBox1.Items.Count)
            Answer(Reply(messages, DialogResult.Yes))
            f.btnClear.PerformClick()
            Assert.Equal(0, f.ListBox1.Items.Count)
            Assert.Equal({"确定清空文件列表吗？", "确定清空文件列表吗？"}, messages)
        End Using
    End Sub

    <Fact>
    Sub KeywordsSavedToATextFileImportAgain()
        ' A Chinese line and bare LF line ends check that saving and importing keep the text
        ' unchanged.
        Dim keys = Path.Combine(NewFolder(), "keys.txt"), typed = "苹果" & vbLf & "pear" & vbLf
        Using f = ShowForm1()
            f.txtKeys.Text = typed
            Answer(TypeFileName(keys))
            f.BtnSaveKey.PerformClick()
            Assert.Equal(typed, File.ReadAllText(keys))
            f.txtKeys.Text = ""
            Answer(TypeFileName(keys))
            f.BtnImpKey.PerformClick()
            Assert.Equal(typed, f.txtKeys.Text)
        End Using
    End Sub

    <Fact>
    Sub EachColourHasItsOwnPreview()
        Dim previews = {Color.Yellow, Color.Red, Color.DarkRed, Color.Pink, Color.Blue, Color.GreenYellow, Color.Green, Color.Turquoise, Color.LightGray}
        Using f = ShowForm1()
            ' Going from the last index down makes every assignment a change, so even index 0,
            ' already selected at start, raises the selection event.
            For i = previews.Length - 1 To 0 Step -1
                f.CmbColor.SelectedIndex = i
                Assert.Equal(previews(i), f.PictureBox1.BackColor)
            Next
        End Using
    End Sub

    ' Fills FrmFolder as a user does, then clicks 确定.
    Private Shared Sub Choose(d As Form, folder As String, withSubfolders As Boolean)
        Dim dialog = DirectCast(d, FrmFolder)
        dialog.txtFolder.Text = folder
        dialog.ChkSubFolder.Checked = withSubfolders
        ' BtnOK closes the dialog only when the folder passes FrmFolder's check, so a refused
        ' choice leaves the dialog open for the next call.
        dialog.BtnOK.PerformClick()
    End Sub

    <Fact>
    Sub AddFolderListsWordFilesWithOrWithoutSubfolders()
        Dim dir = NewFolder(), messages As New List(Of String), refusedStaysOpen As Boolean
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        For Each name In {"a.doc", "b.docx", "c.txt", "sub/d.doc", "sub/e.docx", "sub/f.txt"}
            File.WriteAllText(Path.Combine(dir, name), "")
        Next
        Using f = ShowForm1()
            ' Paths relative to dir, sorted, so the asserts do not depend on the order in which
            ' files are added.
            Dim listed = Function() f.ListBox1.Items.Cast(Of String)().Select(Function(p) p.Substring(dir.Length + 1)).OrderBy(Function(p) p)
            Answer(Sub(d)
                       ' The refusal's message box is modal and blocks Choose, so its answer is
                       ' queued first.
                       Answer(Reply(messages))
                       Choose(d, "", True)
                       ' Read while the dialog is still shown: refusing the empty folder must not
                       ' close it.
                       refusedStaysOpen = d.Visible
                       Choose(d, dir, False)
                   End Sub)
            f.BtnAddFolderFiles.PerformClick()
            Assert.Equal({"请选择一个存在的文件夹！"}, messages)
            Assert.True(refusedStaysOpen)
            Assert.Equal({"a.doc", "b.docx"}, listed())
            f.ListBox1.Items.Clear()
            ' With subfolders ticked, the Word files under sub are added too, and .txt files are
            ' still left out.
            Answer(Sub(d) Choose(d, dir, True))
            f.BtnAddFolderFiles.PerformClick()
            Assert.Equal({"a.doc", "b.docx", "sub/d.doc", "sub/e.docx"}, listed())
        End Using
    End Sub

End Class
