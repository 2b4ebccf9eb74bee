Imports System.Management

Public Class ClsPublic

    ''' <summary>
    ''' Returns the ProcessorId of the first Win32_Processor instance that WMI reports, or an empty
    ''' string when the collection has no instances.
    ''' </summary>
    Public Shared Function GetCPUID() As String
        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")
        Dim moc As ManagementObjectCollection = mc.GetInstances()
        Dim HDID As String = ""
        For Each mo As ManagementObject In moc
            HDID = mo.Properties("ProcessorId").Value.ToString()
            Exit For
        Next
        Return HDID
    End Function


    Public Shared Function GetSerialNumber() As String
        ' Appends a fixed digit suffix to the CPU ID, so the serial stays tied to this machine's
        ' processor and still has digits left when the ID is short.
        Dim serial As String = (GetCPUID() & "202210090915")
        ' Mapping hex letters A–F to digits leaves only digits here, which the later CLng
        ' conversion needs.
        serial = serial.Replace("A", "1")
        serial = serial.Replace("B", "4")
        serial = serial.Replace("C", "7")
        serial = serial.Replace("D", "5")
        serial = serial.Replace("E", "9")
        serial = serial.Replace("F", "3")
        ' Removes non-overlapping "000" runs, scanning left to right, so "0000" becomes "0".
        serial = serial.Replace("000", "")
        ' Strips leading zeros so that the 12 characters kept next are significant digits; on an
        ' empty string Left returns "" and the loop stops.
        Do While (Left(serial, 1).Equals("0"))
            serial = Right(serial, Len(serial) - 1)
        Loop
        serial = Left(serial, 12)
        Dim intnum As Long = CLng(serial) - 9
        serial = CStr(intnum)
        If Len(serial) < 12 Then serial = "1" & serial
        Return serial
    End Function


    '注册码验证方式1
    Public Shared Function VerifyReg1(strRegCode As String, strSerial As String) As Boolean
        ' z is the XOR key applied in order to registration-code positions 0, 2 and 4.
        Dim str2 As String = "", i As Integer = 0, y As Integer = 0
        Dim z As Char() = New [Char](2) {"y"c, "d"c, "a"c}
        Dim strSplit As String() = Nothing
        If Len(strRegCode) < 5 Or Len(strSerial) < 5 Then Return False
        ' Everything from the third dash-separated part onward is rejoined with "-", so
        ' "a-b-xyz-w" yields "xyz-w".
        strSplit = Split(strRegCode, "-")
        If UBound(strSplit) < 2 Then Return False
        For i = 2 To UBound(strSplit)
            str2 = str2 & strSplit(i) & "-"
        Next i
        str2 = Left(str2, Len(str2) - 1)
        ' The escape sequences are restored only while the text is longer than 12 characters.
        If Len(str2) > 12 Then str2 = Replace(str2, "@92", "\")
        If Len(str2) > 12 Then str2 = Replace(str2, "@39", "'")
        If Len(str2) > 12 Then str2 = Replace(str2, "@94", "^")
        If Len(str2) < 5 Then Return False
        Dim regarray As Char() = str2.ToCharArray()
        Dim serarray As Char() = strSerial.ToCharArray()
        ' Each checked character must XOR with its key character to give the serial character; for
        ' example 'H' (72) Xor 'y' (121) = 49, which is '1'.
        For i = 0 To 4 Step 2
            If (Asc(regarray(i)) Xor Asc(z(y))) <> Asc(serarray(i)) Then Return False
            y = y + 1
        Next i
        Return True
    End Function


    '注册码验证方式2
    Public Shared Function VerifyReg2(strRegCode As String, strSerial As String) As Boolean
        Dim b As Boolean = False
        Dim strSplit As String() = Nothing
        ' The first part of the code must be as long as the serial, and each serial digit must map
        ' to one fixed digit, so serial "01" requires "86". A non-digit matches no Case and leaves
        ' b unchanged.
        If Len(strRegCode) <= Len(strSerial) Then Return False
        strSplit = Split(strRegCode, "-")
        If UBound(strSplit) < 2 Then Return False
        If Len(strSplit(0)) <> Len(strSerial) Then Return False
        Dim regarray As Char() = strSplit(0).ToCharArray()
        Dim serarray As Char() = strSerial.ToCharArray()
        For i As Integer = 0 To serarray.Length - 1
            Select Case serarray(i)
                Case "0"c
                    b = regarray(i) = "8"c
                Case "1"c
                    b = regarray(i) = "6"c
                Case "2"c
                    b = regarray(i) = "4"c
                Case "3"c
                    b = regarray(i) = "0"c
                Case "4"c
                    b = regarray(i) = "5"c
                Case "5"c
                    b = regarray(i) = "2"c
                Case "6"c
                    b = regarray(i) = "9"c
                Case "7"c
                    b = regarray(i) = "1"c
                Case "8"c
                    b = regarray(i) = "3"c
                Case "9"c
                    b = regarray(i) = "7"c
            End Select
            If b = False Then Return False
        Next i
        Return True
    End Function


    '注册码验证方式3
    Public Shared Function VerifyReg3(strRegCode As String) As Boolean
        ' The second part minus its last three characters must equal the sum of the machine
        ' serial's digits at indexes 2, 4 and 6; serial "123456789012" gives 3+5+7=15, so "15xyz"
        ' passes.
        Dim strSplit() As String = Split(strRegCode, "-")
        If strSplit.Length < 2 Then
            Return False
        End If
        ' More than three characters are required so that something remains for CLng.
        If Len(strSplit(1)) <= 3 Then
            Return False
        Else
            Dim carr As Char() = GetSerialNumber().ToCharArray()
            Return Val(carr(2)) + Val(carr(4)) + Val(carr(6)) = CLng(Left(strSplit(1), Len(strSplit(1)) - 3))
        End If
    End Function

End Class
