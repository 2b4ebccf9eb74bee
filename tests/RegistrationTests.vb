' The licence check stays in force: no code here can pass it on any machine.
Public Class RegistrationTests

    <Fact>
    Sub SerialIsTwelveDigitsAndStable()
        Dim serial = ClsPublic.GetSerialNumber()
        Assert.Matches("^[0-9]{12}$", serial)
        Assert.Equal(serial, ClsPublic.GetSerialNumber())
    End Sub

    <Fact>
    Sub CodesThatCannotFitAreRefused()
        Dim serial = ClsPublic.GetSerialNumber()
        ' Too short, too few '-' parts, and one that fits no serial ("y" Xor "y" is no digit).
        Assert.False(ClsPublic.VerifyReg1("1-2", serial))
        Assert.False(ClsPublic.VerifyReg1("12345678", serial))
        Assert.False(ClsPublic.VerifyReg1("a-b-yyyyy", serial))
        ' Too short, too few '-' parts, and a first part that maps from no digit.
        Assert.False(ClsPublic.VerifyReg2("1-2-3", serial))
        Assert.False(ClsPublic.VerifyReg2("123456789012-3", serial))
        Assert.False(ClsPublic.VerifyReg2("xxxxxxxxxxxx-1-2", serial))
        ' Too few '-' parts, a second part too short, and a sum above 27, the most three digits make.
        Assert.False(ClsPublic.VerifyReg3("12345"))
        Assert.False(ClsPublic.VerifyReg3("1-123"))
        Assert.False(ClsPublic.VerifyReg3("1-28000"))
    End Sub

    <Fact>
    Sub RegistrationShowsTheSerialAndRefusesEmptyAndWrongCodes()
        Dim messages As New List(Of String)
        Using reg = Global.DocHighlightTool.My.MyProject.Forms.FrmReg
            reg.Show()
            Assert.Equal(ClsPublic.GetSerialNumber(), reg.txtSerial.Text)
            Assert.True(reg.txtSerial.ReadOnly)
            For Each code In {"", "xxxxxxxxxxxx-1-yyyyy"}
                reg.txtRegCode.Text = code
                Answer(Reply(messages))
                reg.BtnReg.PerformClick()
                Assert.True(reg.Visible)
            Next
            Assert.Equal({"请输入注册码！", "注册码错误！"}, messages)
            Assert.Equal("", Global.DocHighlightTool.My.MySettings.Default.RegCode)
        End Using
    End Sub

End Class
