' Batch-highlights keywords in Word documents, or clears all highlighting, by driving Word through
' COM automation. The user builds a file list by dialog, folder scan or drag-drop, and a keyword
' list with one keyword per line that can be loaded from or saved to a text file. The chosen
' color's Word index is kept in cIdx. BtnHighlight_Click then opens each file in one hidden Word
' instance, runs a Replace All for each keyword that only adds highlighting, and saves the file.
' Registration state in gIsReg is checked at load, at the start of each run and when the clear
' option is pressed; it limits an unregistered run to one keyword in one file.
Imports System.Windows.Forms.Cursors

Public Class Form1
    ''' <summary>
    ''' strFolder and bAddSubFolder are read by BtnAddFolderFiles_Click after FrmFolder returns OK;
    ''' nothing in this class assigns them.
    ''' </summary>
    Public strFolder As String
    Public bAddSubFolder As Boolean
    Public strRegCode As String
    Dim strSerial As String
    Public gIsReg As Boolean = False
    ''' <summary>
    ''' Word highlight color applied during a run, set only by CmbColor_SelectedIndexChanged from
    ''' the combo's display text.
    ''' </summary>
    Dim cIdx As Microsoft.Office.Interop.Word.WdColorIndex

    ''' <summary>
    ''' Probes for Word by starting an instance and quitting it at once; any COM failure, such as
    ''' Word not being registered, yields False.
    ''' </summary>
    Private Function TestWord() As Boolean
        Dim WordApplication As Microsoft.Office.Interop.Word.Application
        Try
            WordApplication = CreateObject("Word.Application")
            WordApplication.Quit()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Word突出显示批量设置工具 - " & "1.31"
        Me.lblStep.Text = ""
        Dim rtn As Boolean
        Try
            rtn = TestWord()
        Catch ex As Exception
            rtn = False
        End Try
        ' Exit Sub is needed after Application.Exit, because Exit only asks the message loop to
        ' close and the rest of Load would otherwise still run.
        If rtn = False Then MsgBox("本机没有安装（或没有完全安装）微软Word软件，无法使用此工具！", vbInformation, Me.Text) : Application.Exit() : Exit Sub
        strSerial = ClsPublic.GetSerialNumber()
        strRegCode = My.Settings.RegCode
        ' gIsReg from this check is used until a run or a press on the clear option refreshes it
        ' with VerifyReg3.
        gIsReg = ClsPublic.VerifyReg1(strRegCode, strSerial)
        If gIsReg = False Then
            FrmReg.ShowDialog()
        End If

        RbAddHighlight.Checked = True
        CmbColor.Items.Add("黄色")
        CmbColor.Items.Add("红色")
        CmbColor.Items.Add("深红色")
        CmbColor.Items.Add("粉红色")
        CmbColor.Items.Add("蓝色")
        CmbColor.Items.Add("鲜绿色")
        CmbColor.Items.Add("绿色")
        CmbColor.Items.Add("青绿色")
        CmbColor.Items.Add("灰色")

        ' Setting index 0 raises SelectedIndexChanged, so cIdx becomes wdYellow and the preview
        ' turns yellow before any run; without it cIdx would keep its default value.
        CmbColor.SelectedIndex = 0
    End Sub

    Private Sub BtnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddFile.Click
        With OpenFileDialog1
            .Filter = "*.doc;*.docx|*.doc;*.docx"
            .Multiselect = True
            .FileName = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                For i = 0 To .FileNames.Length - 1
                    ' Contains compares the exact path string, so a path already listed is skipped
                    ' only when it is spelled identically.
                    If ListBox1.Items.Contains(.FileNames(i)) = False Then ListBox1.Items.Add(.FileNames(i))
                Next
            End If
        End With
    End Sub

    Private Sub BtnHighlight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnHighlight.Click
        Dim arr As String()
        ' Each line of the keyword box is one search term; blank or whitespace-only lines are
        ' skipped later, but other lines are searched untrimmed, leading and trailing spaces
        ' included.
        arr = txtKeys.Lines

        BtnHighlight.Enabled = False
        Cursor = WaitCursor
        Dim i, j As Integer
        Dim oWordApplication As Microsoft.Office.Interop.Word.Application = CreateObject("Word.Application")
        ' Alerts, screen updates and grammar checks are switched off so unattended runs are not
        ' stopped by dialogs; ForceDisable keeps macros in the opened documents from running.
        oWordApplication.DisplayAlerts = Microsoft.Office.Interop.Word.WdAlertLevel.wdAlertsNone
        oWordApplication.ScreenUpdating = False
        oWordApplication.AutomationSecurity = Microsoft.Office.Core.MsoAutomationSecurity.msoAutomationSecurityForceDisable
        oWordApplication.Options.CheckGrammarAsYouType = False
        oWordApplication.Options.SaveNormalPrompt = False
        oWordApplication.Options.CheckGrammarWithSpelling = False
        oWordApplication.Options.SuggestSpellingCorrections = False
        Dim objDocument As Microsoft.Office.Interop.Word.Document

        gIsReg = ClsPublic.VerifyReg3(strRegCode)
        ' DoEvents in the loop would let the list and the options be changed mid-run, so the
        ' window is disabled until the run ends.
        Me.Enabled = False
        Try
            For i = 0 To ListBox1.Items.Count - 1
                ' Shows progress such as "3/10"; DoEvents lets the label repaint while the UI
                ' thread is busy with Word.
                lblStep.Text = (i + 1).ToString & "/" & ListBox1.Items.Count.ToString
                System.Windows.Forms.Application.DoEvents()
                ' If no winword process is left, for example because Word was closed during the
                ' run, a new instance is created before the next file is opened.
                If Process.GetProcessesByName("winword").Length = 0 Then
                    oWordApplication = CreateObject("Word.Application")
                End If
                With oWordApplication.Documents
                    objDocument = .Open(ListBox1.Items(i).ToString)

                    ' Replacement.Highlight = True in Word's Find applies
                    ' Options.DefaultHighlightColorIndex, so the chosen color is set here for each
                    ' document.
                    oWordApplication.Options.DefaultHighlightColorIndex = cIdx

                    If RbClearHighlight.Checked = True Then
                        ' Clear mode removes highlighting over the document's Range() in a single
                        ' assignment and runs no keyword searches.
                        objDocument.Range().HighlightColorIndex = Microsoft.Office.Interop.Word.WdColorIndex.wdNoHighlight
                    Else
                        With oWordApplication.Selection
                            '搜索第一个关键字位置
                            For j = LBound(arr) To UBound(arr)
                                If Trim(arr(j)).Equals("") Then
                                    Continue For
                                Else
                                    .Find.ClearFormatting()
                                    .Find.Replacement.ClearFormatting()
                                    With .Find
                                        '搜索文本突出显示
                                        .Replacement.Highlight = True
                                        .Text = arr(j)
                                        ' The replacement text equals the search text, so only the
                                        ' highlight formatting changes; Format = True is what lets
                                        ' the replacement carry that formatting.
                                        .Replacement.Text = arr(j)
                                        .Forward = True
                                        .Wrap = Microsoft.Office.Interop.Word.WdFindWrap.wdFindContinue
                                        .Format = True
                                        ' Matching is case-insensitive and not limited to whole
                                        ' words, so "ab" also highlights the "AB" inside "CABLE";
                                        ' MatchByte keeps full-width and half-width characters
                                        ' distinct.
                                        .MatchCase = False
                                        .MatchWholeWord = False
                                        .MatchByte = True
                                        .MatchWildcards = False
                                        .MatchSoundsLike = False
                                        .MatchAllWordForms = False
                                    End With
                                    ' Replace All with wdFindContinue wraps around, so every
                                    ' occurrence in the document is highlighted wherever the
                                    ' selection happens to start.
                                    .Find.Execute(Replace:=Microsoft.Office.Interop.Word.WdReplace.wdReplaceAll)

                                    '搜索下一个关键字位置
                                    If gIsReg = False Then MsgBox("试用版只能设置突出显示一个文件的一条项目。", MsgBoxStyle.Information, Me.Text) : Exit For
                                End If
                            Next
                        End With
                    End If

                End With
                ' True saves the changes into the original file.
                objDocument.Close(True)
                ' An unregistered run stops after the first file, even when that file had no
                ' non-blank keyword.
                If gIsReg = False Then Exit For
            Next
        Catch ex As Exception
            ' A file that can't be opened, searched or saved stops the run, and the document
            ' still open is closed unsaved.
            oWordApplication.Quit(False)
            Me.Enabled = True
            Cursor = [Default]
            MsgBox(ex.Message, MsgBoxStyle.Critical, Me.Text)
            If gIsReg = True Then BtnHighlight.Enabled = True
            Exit Sub
        End Try
        ' Normal exit path: every document has already been closed and saved, so Quit only ends
        ' the Word process.
        oWordApplication.Quit()

        objDocument = Nothing
        oWordApplication = Nothing
        Me.Enabled = True
        Cursor = [Default]
        MsgBox("处理完成！", MsgBoxStyle.Information, Me.Text)
        ' After an unregistered run the button stays disabled, so another run needs a press on the
        ' clear option that passes VerifyReg3 and sets gIsReg to True.
        If gIsReg = True Then BtnHighlight.Enabled = True
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        ' Removes the item at SelectedIndex; with no selection the index is -1 and nothing
        ' happens.
        If ListBox1.SelectedIndex >= 0 Then ListBox1.Items.RemoveAt(ListBox1.SelectedIndex)
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MsgBox("确定清空文件列表吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
            ListBox1.Items.Clear()
        End If
    End Sub

    Private Sub BtnAddFolderFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddFolderFiles.Click
        Dim stemp() As String
        If FrmFolder.ShowDialog = Windows.Forms.DialogResult.OK Then
            Cursor = WaitCursor
            If bAddSubFolder = True Then
                ' The "?" in "*.doc?" matches zero or one character, so both .doc and .docx are
                ' found. Unlike the dialog and drag-drop paths, these entries skip the Contains
                ' check, so a path already listed is added again.
                stemp = IO.Directory.GetFiles(strFolder, "*.doc?", System.IO.SearchOption.AllDirectories)
            Else
                stemp = IO.Directory.GetFiles(strFolder, "*.doc?", System.IO.SearchOption.TopDirectoryOnly)
            End If
            For i = 0 To stemp.Length - 1
                ListBox1.Items.Add(stemp(i))
            Next
            Cursor = [Default]
        End If
    End Sub

    Private Sub BtnSaveKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSaveKey.Click
        SaveFileDialog1.Filter = "文本文件(*.txt)|*.txt"
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' StreamWriter overwrites the chosen file and writes UTF-8; BtnImpKey_Click reads it
            ' back the same way.
            Dim objWriter As New System.IO.StreamWriter(SaveFileDialog1.FileName)
            objWriter.Write(txtKeys.Text)
            objWriter.Close()
        End If
    End Sub

    Private Sub BtnImpKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImpKey.Click
        With OpenFileDialog1
            .Filter = "文本文件（*.txt）|*.txt"
            .Multiselect = False
            .FileName = ""
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' StreamReader decodes as UTF-8 unless a byte-order mark in the file names another
                ' encoding.
                Dim objReader As New System.IO.StreamReader(.FileName)
                txtKeys.Text = objReader.ReadToEnd
                objReader.Close()
            End If
        End With
    End Sub

    Private Sub ListBox1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragEnter
        ' The Copy effect is set only for file drops; for any other data the effect stays None, so
        ' DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub ListBox1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox1.DragDrop
        Dim TargetFileName As String
        Dim FileNames() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim File_Ext As String
        For Each TargetFileName In FileNames
            File_Ext = System.IO.Path.GetExtension(TargetFileName)
            ' The extension test is case-insensitive, so "A.DOCX" is accepted; folders and other
            ' file types are silently skipped.
            If File_Ext.ToLower.Equals(".doc") = True Or File_Ext.ToLower.Equals(".docx") = True Then
                If ListBox1.Items.Contains(TargetFileName) = False Then ListBox1.Items.Add(TargetFileName)
            End If
        Next
    End Sub

    Private Sub RbClearHighlight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbClearHighlight.CheckedChanged
        ' In clear mode the color controls are hidden or disabled, since BtnHighlight_Click does
        ' not use cIdx for the clear path.
        pnlAddHightlight.Visible = Not RbClearHighlight.Checked
        PictureBox1.Enabled = RbAddHighlight.Checked
        CmbColor.Enabled = RbAddHighlight.Checked
    End Sub

    Private Sub RbClearHighlight_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RbClearHighlight.MouseDown
        ' Registration is checked again on each mouse press. The result updates gIsReg, which
        ' later decides whether BtnHighlight is re-enabled after a run.
        If ClsPublic.VerifyReg3(strRegCode) = False Then
            gIsReg = False
            MsgBox("试用版不能使用此功能！", MsgBoxStyle.Information, Me.Text)
            RbClearHighlight.Checked = False
            FrmReg.ShowDialog()
        Else
            gIsReg = True
        End If
    End Sub

    Private Sub CmbColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbColor.SelectedIndexChanged
        ' The case is chosen by display text: "鲜绿色" gives wdBrightGreen with a GreenYellow
        ' preview. Text matching no case leaves both cIdx and the preview unchanged.
        Select Case CmbColor.Text
            Case "红色"
                PictureBox1.BackColor = Color.Red
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdRed
            Case "黄色"
                PictureBox1.BackColor = Color.Yellow
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdYellow
            Case "深红色"
                PictureBox1.BackColor = Color.DarkRed
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdDarkRed
            Case "粉红色"
                PictureBox1.BackColor = Color.Pink
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdPink
            Case "蓝色"
                PictureBox1.BackColor = Color.Blue
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdBlue
            Case "鲜绿色"
                PictureBox1.BackColor = Color.GreenYellow
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdBrightGreen
            Case "绿色"
                PictureBox1.BackColor = Color.Green
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdGreen
            Case "青绿色"
                PictureBox1.BackColor = Color.Turquoise
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdTurquoise
            Case "灰色"
                PictureBox1.BackColor = Color.LightGray
                cIdx = Microsoft.Office.Interop.Word.WdColorIndex.wdGray25
        End Select
    End Sub


End Class
