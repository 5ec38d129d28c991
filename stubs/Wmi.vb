' Stand-in for WMI (System.Management), which Mono does not implement: the classes that
' GetMachineId uses, answering ProcessorId, SerialNumber and signature from this machine's own
' identity (its machine-id file).
Namespace Wmi
    Public Class ManagementObject
        Private ReadOnly values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub New()
            Dim id As String = MachineId()
            values("ProcessorId") = id.Substring(0, 16).ToUpperInvariant()
            values("SerialNumber") = id.Substring(16)
            values("signature") = Convert.ToUInt32(id.Substring(0, 8), 16)
        End Sub

        Private Shared Function MachineId() As String
            For Each file In {"/etc/machine-id", "/var/lib/dbus/machine-id"}
                If IO.File.Exists(file) Then Return IO.File.ReadAllText(file).Trim()
            Next
            Return Guid.Empty.ToString("N")
        End Function

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return values(name)
            End Get
        End Property

        Public ReadOnly Property Properties As Dictionary(Of String, PropertyData)
            Get
                Dim result As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)
                For Each pair In values
                    result(pair.Key) = New PropertyData(pair.Value)
                Next
                Return result
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object
        Friend Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

    Public Class ManagementClass
        Public Sub New(path As String)
        End Sub
        Public Function GetInstances() As List(Of ManagementObject)
            Return New List(Of ManagementObject) From {New ManagementObject()}
        End Function
    End Class

    Public Class ManagementObjectSearcher
        ''' <summary>
        ''' The query is ignored, and Get always returns one object built from this machine's id
        ''' file, unlike System.Management, which runs the WQL query and returns only the matching
        ''' objects.
        ''' </summary>
        Public Sub New(query As String)
        End Sub
        Public Function [Get]() As List(Of ManagementObject)
            Return New List(Of ManagementObject) From {New ManagementObject()}
        End Function
    End Class
End Namespace
