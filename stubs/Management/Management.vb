' Stand-in for the WMI types of System.Management that the program calls (Mono's System.Management
' throws NotImplementedException). It answers from this machine: Win32_OperatingSystem and
' Win32_Processor from the running system, Win32_DiskDrive and win32_physicalmedia serials from the
' disks Linux lists under /sys/block. Only class names and "SELECT * FROM <class>" queries are read.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO

Namespace System.Management
    Public Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(ByVal path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection(Instances(className))
        End Function

        Friend Shared Function Instances(ByVal name As String) As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            ' Any other class name gives no instances here, whereas WMI throws a
            ' ManagementException for an unknown class.
            Select Case name.Trim().ToLowerInvariant()
                Case "win32_operatingsystem"
                    Dim os As New ManagementObject
                    os.Properties.Add("Version", Environment.OSVersion.Version.ToString())
                    os.Properties.Add("ServicePackMajorVersion", 0)
                    os.Properties.Add("ServicePackMinorVersion", 0)
                    list.Add(os)
                Case "win32_processor"
                    ' Gives one instance per logical processor, with AddressWidth taken from this
                    ' process's pointer size; WMI gives one per processor socket and the operating
                    ' system's width.
                    For i As Integer = 1 To Environment.ProcessorCount
                        Dim cpu As New ManagementObject
                        cpu.Properties.Add("AddressWidth", IntPtr.Size * 8)
                        list.Add(cpu)
                    Next
                Case "win32_diskdrive", "win32_physicalmedia"
                    If Directory.Exists("/sys/block") Then
                        For Each dev As String In Directory.GetDirectories("/sys/block")
                            Dim serial As String = DiskSerial(dev)
                            ' Disks without a readable serial are left out here, unlike WMI, which
                            ' lists every disk drive.
                            If serial <> "" Then
                                Dim disk As New ManagementObject
                                disk.Properties.Add("SerialNumber", serial)
                                list.Add(disk)
                            End If
                        Next
                    End If
            End Select
            Return list
        End Function

        Private Shared Function DiskSerial(ByVal dev As String) As String
            For Each f As String In {"device/serial", "serial", "device/wwid"}
                Dim p As String = Path.Combine(dev, f)
                Try
                    If File.Exists(p) Then
                        Dim s As String = File.ReadAllText(p).Trim()
                        If s <> "" Then Return s
                    End If
                Catch ex As IOException
                Catch ex As UnauthorizedAccessException
                End Try
            Next
            Return ""
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As String

        Public Sub New(ByVal queryString As String)
            query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            ' Only "SELECT * FROM <class>" is accepted; WHERE clauses and column lists, which WMI
            ' takes, throw here.
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(query, "^\s*select\s+\*\s+from\s+(\w+)\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ManagementException("Invalid query")
            Return New ManagementObjectCollection(ManagementClass.Instances(m.Groups(1).Value))
        End Function
    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly items As List(Of ManagementObject)

        Friend Sub New(ByVal objects As List(Of ManagementObject))
            items = objects
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObject
        Public ReadOnly Property Properties As New PropertyDataCollection

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Return Properties(propertyName).Value
            End Get
        End Property
    End Class

    Public Class PropertyDataCollection
        Private ReadOnly items As New Dictionary(Of String, PropertyData)(StringComparer.OrdinalIgnoreCase)

        Friend Sub Add(ByVal name As String, ByVal value As Object)
            items(name) = New PropertyData(value)
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As PropertyData
            Get
                If Not items.ContainsKey(propertyName) Then Throw New ManagementException("Not found")
                Return items(propertyName)
            End Get
        End Property
    End Class

    Public Class PropertyData
        Public ReadOnly Property Value As Object

        Friend Sub New(ByVal v As Object)
            Value = v
        End Sub
    End Class
End Namespace
