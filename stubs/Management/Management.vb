' Stand-in for System.Management (WMI), which Mono does not implement: only what ClsPublic
' calls. Win32_Processor gives one processor whose ProcessorId stands in for the CPU's id: the
' first 16 hex digits of /etc/machine-id, upper case as WMI gives them. Other classes have none.
Namespace System.Management

    Public Class ManagementClass
        Private ReadOnly path As String

        Public Sub New(path As String)
            Me.path = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim moc As New ManagementObjectCollection
            If path = "Win32_Processor" Then
                Dim mo As New ManagementObject
                mo.Properties("ProcessorId") = New PropertyData With {.Value = IO.File.ReadAllText("/etc/machine-id").Substring(0, 16).ToUpperInvariant()}
                moc.Add(mo)
            End If
            Return moc
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Public ReadOnly Property Properties As New Dictionary(Of String, PropertyData)
    End Class

    Public Class PropertyData
        Public Property Value As Object
    End Class

End Namespace
