' Stand-in for WMI (System.Management), a Windows service that Mono does not provide. Only the
' classes and members the program calls; each answers from this machine: the board name from
' /sys/class/dmi, a processor id from /proc/cpuinfo and the network adapters from /sys/class/net.
Imports System.IO

Namespace System.Management

    Public Class SelectQuery
        Public ReadOnly ClassName As String

        Public Sub New(ByVal className As String)
            Me.ClassName = className
        End Sub
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly _query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            _query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementClass(_query.ClassName).GetInstances()
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly _className As String

        Public Sub New(ByVal className As String)
            _className = className
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Dim list As New ManagementObjectCollection
            Select Case _className
                Case "Win32_BaseBoard"
                    list.Add(New ManagementObject("Product", ReadFirstLine("/sys/class/dmi/id/board_name")))
                Case "Win32_Processor"
                    list.Add(New ManagementObject("ProcessorId", ProcessorId()))
                Case "Win32_NetworkAdapter"
                    If Directory.Exists("/sys/class/net") Then
                        For Each adapter As String In Directory.GetDirectories("/sys/class/net")
                            Dim mac As String = ReadFirstLine(Path.Combine(adapter, "address"))
                            If mac <> "" AndAlso mac <> "00:00:00:00:00:00" Then
                                list.Add(New ManagementObject("MACAddress", mac.ToUpperInvariant()))
                            End If
                        Next
                    End If
            End Select
            Return list
        End Function

        Private Shared Function ReadFirstLine(ByVal file As String) As String
            Try
                Return IO.File.ReadAllLines(file)(0).Trim()
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ' Vendor, family, model and stepping of the first processor, as hex digits.
        Private Shared Function ProcessorId() As String
            Dim fields As New Dictionary(Of String, String)
            Try
                For Each line As String In IO.File.ReadAllLines("/proc/cpuinfo")
                    If line.Trim() = "" Then Exit For
                    Dim i As Integer = line.IndexOf(":"c)
                    If i > 0 Then fields(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
                Next
            Catch ex As Exception
            End Try
            Dim id As String = ""
            For Each key As String In New String() {"vendor_id", "cpu family", "model", "stepping", "CPU implementer", "CPU part", "CPU revision"}
                If fields.ContainsKey(key) Then
                    Dim n As Integer
                    If Integer.TryParse(fields(key), n) Then id &= n.ToString("X2") Else id &= fields(key)
                End If
            Next
            Return id
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
    End Class

    Public Class ManagementObject
        Private ReadOnly _properties As New PropertyDataCollection

        Friend Sub New(ByVal name As String, ByVal value As Object)
            _properties.Add(name, New PropertyData(value))
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return _properties(propertyName).Value
            End Get
        End Property

        Public ReadOnly Property Properties As PropertyDataCollection
            Get
                Return _properties
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Inherits Dictionary(Of String, PropertyData)
    End Class

    Public Class PropertyData
        Public ReadOnly Value As Object

        Friend Sub New(ByVal value As Object)
            Me.Value = value
        End Sub
    End Class
End Namespace
