''' <summary>
''' Folder picker for Form1. Browse copies the chosen path into txtFolder. OK accepts only a
''' non-empty path to an existing directory, then stores that path and the subfolder choice on Form1
''' and returns OK.
''' </summary>
Public Class FrmFolder

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then txtFolder.Text = FolderBrowserDialog1.SelectedPath
    End Sub

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        If txtFolder.Text = "" OrElse IO.Directory.Exists(txtFolder.Text) = False Then
            MsgBox("请选择一个存在的文件夹！", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' Form1 reads these two when the dialog returns OK.
        Form1.strFolder = txtFolder.Text
        Form1.bAddSubFolder = ChkSubFolder.Checked
        ' Setting DialogResult closes this modal dialog; the refusal path above leaves it open for
        ' another try.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
