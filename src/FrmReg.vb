''' <summary>
''' Registration dialog: on load it shows this machine's serial; Register accepts a code only when
''' VerifyReg1 and VerifyReg2 both pass for that serial, then saves it to My.Settings, marks Form1
''' as registered and closes.
''' </summary>
Public Class FrmReg

    Private Sub FrmReg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The user quotes this serial to buy a registration code.
        txtSerial.Text = ClsPublic.GetSerialNumber()
    End Sub

    Private Sub BtnReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReg.Click
        Dim strCode As String = txtRegCode.Text
        If strCode = "" Then
            MsgBox("请输入注册码！", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' Or, not OrElse, so both checks always run, and either one failing rejects the code.
        If ClsPublic.VerifyReg1(strCode, txtSerial.Text) = False Or ClsPublic.VerifyReg2(strCode, txtSerial.Text) = False Then
            MsgBox("注册码错误！", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        My.Settings.RegCode = strCode
        My.Settings.Save()
        Form1.strRegCode = strCode
        Form1.gIsReg = True
        MsgBox("注册成功！", MsgBoxStyle.Information, Me.Text)
        Me.Close()
    End Sub

End Class
