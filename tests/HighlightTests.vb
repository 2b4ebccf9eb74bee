Public Class HighlightTests

    Private Shared Sub MakeDocx(file As String, ParamArray paragraphs As String())
        Using doc = WordprocessingDocument.Create(file, DocumentFormat.OpenXml.WordprocessingDocumentType.Document)
            doc.AddMainDocumentPart().Document = New W.Document(New W.Body(paragraphs.Select(Function(p) New W.Paragraph(New W.Run(New W.Text(p))))))
        End Using
    End Sub

    ' Each paragraph's text, and each highlighted run as text=colour.
    Private Shared Function Read(file As String) As String()
        Using doc = WordprocessingDocument.Open(file, False)
            Dim body = doc.MainDocumentPart.Document.Body
            Return body.Elements(Of W.Paragraph)().Select(Function(p) p.InnerText).Concat(
                body.Descendants(Of W.Run)().Where(Function(r) r.RunProperties?.Highlight IsNot Nothing).Select(Function(r) r.InnerText & "=" & r.RunProperties.Highlight.Val.InnerText)).ToArray()
        End Using
    End Function

    <Fact>
    Sub TrialHighlightsTheFirstKeywordOfTheFirstFileOnly()
        Dim dir = NewFolder(), first = Path.Combine(dir, "a.docx"), second = Path.Combine(dir, "b.docx"), messages As New List(Of String)
        ' The matches differ in case, and the last paragraph uses full-width letters, which the
        ' ordinal case-ignoring search does not match.
        MakeDocx(first, "Apple pie, apple juice", "pear APPLE", "ａｐｐｌｅ")
        MakeDocx(second, "apple pear")
        Dim secondBytes = File.ReadAllBytes(second)
        Using f = ShowForm1()
            f.ListBox1.Items.AddRange({first, second})
            ' The leading blank line is skipped: apple, the first non-empty line, is the one
            ' keyword the trial uses, and pear is never highlighted.
            f.txtKeys.Text = vbLf & "apple" & vbLf & "pear" & vbLf
            f.CmbColor.SelectedItem = "红色"
            Answer(Reply(messages), Reply(messages))
            f.BtnHighlight.PerformClick()
            Assert.Equal({"试用版只能设置突出显示一个文件的一条项目。", "处理完成！"}, messages)
            ' Paragraph texts are unchanged, and every apple match in the first file becomes its
            ' own red run, whatever its case.
            Assert.Equal({"Apple pie, apple juice", "pear APPLE", "ａｐｐｌｅ", "Apple=red", "apple=red", "APPLE=red"}, Read(first))
            ' Identical bytes show that the second file is never saved.
            Assert.Equal(secondBytes, File.ReadAllBytes(second))
            Assert.False(f.BtnHighlight.Enabled)
        End Using
    End Sub

    <Fact>
    Sub AFileThatCannotBeOpenedStopsTheRunWithItsError()
        ' The path is never created, so opening it fails.
        Dim dir = NewFolder(), missing = Path.Combine(dir, "gone.docx"), messages As New List(Of String)
        Using f = ShowForm1()
            f.ListBox1.Items.Add(missing)
            f.txtKeys.Text = "apple"
            Answer(Reply(messages))
            f.BtnHighlight.PerformClick()
            ' The failure reaches the user as one message naming the file, and the form is enabled
            ' again with the default cursor afterwards.
            Assert.Single(messages)
            Assert.Contains("gone.docx", messages(0))
            Assert.Equal(Cursors.Default, f.Cursor)
            Assert.True(f.Enabled)
        End Using
    End Sub

    <Fact>
    Sub TrialRefusesClearingHighlights()
        Dim messages As New List(Of String), shown As Form = Nothing
        Using f = ShowForm1()
            Answer(Reply(messages), Sub(reg)
                                        shown = reg
                                        reg.DialogResult = DialogResult.Cancel
                                    End Sub)
            ' A mouse-down on the clear option is intercepted: the trial shows its message, then
            ' offers registration, and the option stays unchecked.
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.RbClearHighlight, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            Assert.Equal({"试用版不能使用此功能！"}, messages)
            Assert.IsType(Of FrmReg)(shown)
            Assert.False(f.RbClearHighlight.Checked)
        End Using
    End Sub

End Class
