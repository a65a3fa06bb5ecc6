' Stand-in for WMI (System.Management), which Mono does not implement. It has only the members
' that the Protect module calls, and answers its four queries from this machine's own facts:
' /proc/cpuinfo, the root file system's id, /sys/class/dmi/id and /sys/class/net.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices

Namespace System.Management

    Public Class SelectQuery
        Public ReadOnly ClassName As String

        ''' <summary>
        ''' The whole argument is kept as the class name, so a full WQL query such as "SELECT * FROM
        ''' Win32_Processor" finds no instances here. The real SelectQuery parses such a query.
        ''' </summary>
        Public Sub New(ByVal queryOrClassName As String)
            ClassName = queryOrClassName
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable(Of ManagementObject)

        Private ReadOnly objects As List(Of ManagementObject)

        Friend Sub New(ByVal items As List(Of ManagementObject))
            objects = items
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of ManagementObject) Implements IEnumerable(Of ManagementObject).GetEnumerator
            Return objects.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
            Return objects.GetEnumerator()
        End Function
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly query As SelectQuery

        Public Sub New(ByVal query As SelectQuery)
            Me.query = query
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Return New ManagementObjectCollection(ManagementObject.Instances(query.ClassName))
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly className As String

        Public Sub New(ByVal path As String)
            className = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection(ManagementObject.Instances(className))
        End Function
    End Class

    Public Class ManagementObject
        Implements IDisposable

        Private ReadOnly path As String
        Private properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
        End Sub

        ' A path such as win32_logicaldisk.deviceid="C:"
        Public Sub New(ByVal path As String)
            Me.path = path
        End Sub

        Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
            Get
                Dim value As Object = Nothing
                ' A property the object lacks gives Nothing in this stub, whereas the real indexer
                ' throws ManagementException.
                properties.TryGetValue(propertyName, value)
                Return value
            End Get
        End Property

        Public Sub [Get]()
            ' Only the class part of the path is used: the key after the dot is ignored and the
            ' first instance is taken. The real class binds to the instance that the key names.
            Dim className As String = path.Split("."c)(0)
            Dim found As List(Of ManagementObject) = Instances(className)
            If found.Count = 0 Then Throw New ManagementException("Not found")
            properties = found(0).properties
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Friend Shared Function Instances(ByVal className As String) As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            ' An unknown class name yields an empty collection, whereas real WMI raises
            ' ManagementException for an invalid class.
            Select Case className.ToLowerInvariant()
                Case "win32_processor"
                    For Each block As String In ReadText("/proc/cpuinfo").Split(New String() {vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim fields As Dictionary(Of String, String) = CpuFields(block)
                        If fields.ContainsKey("processor") Then
                            result.Add(Make("ProcessorId", ProcessorId(fields)))
                        End If
                    Next
                Case "win32_logicaldisk"
                    result.Add(Make("VolumeSerialNumber", RootFileSystemId()))
                Case "win32_baseboard"
                    result.Add(Make("SerialNumber", ReadText("/sys/class/dmi/id/board_serial").Trim()))
                Case "win32_networkadapterconfiguration"
                    If Directory.Exists("/sys/class/net") Then
                        For Each dir As String In Directory.GetDirectories("/sys/class/net").OrderBy(Function(d) d, StringComparer.Ordinal)
                            Dim mo As ManagementObject = Make("MacAddress", ReadText(IO.Path.Combine(dir, "address")).Trim().ToUpperInvariant())
                            mo.properties("IPEnabled") = IO.Path.GetFileName(dir) <> "lo" AndAlso ReadText(IO.Path.Combine(dir, "operstate")).Trim() <> "down"
                            result.Add(mo)
                        Next
                    End If
            End Select
            Return result
        End Function

        Private Shared Function Make(ByVal name As String, ByVal value As Object) As ManagementObject
            Dim mo As New ManagementObject()
            mo.properties(name) = value
            Return mo
        End Function

        Private Shared Function ReadText(ByVal file As String) As String
            Try
                Return IO.File.ReadAllText(file)
            Catch ex As Exception
                Return ""
            End Try
        End Function

        Private Shared Function CpuFields(ByVal block As String) As Dictionary(Of String, String)
            Dim fields As New Dictionary(Of String, String)
            For Each line As String In block.Split(ControlChars.Lf)
                Dim colon As Integer = line.IndexOf(":"c)
                If colon > 0 Then fields(line.Substring(0, colon).Trim()) = line.Substring(colon + 1).Trim()
            Next
            Return fields
        End Function

        ' Family, model and stepping in hex, as the processor reports them.
        Private Shared Function ProcessorId(ByVal fields As Dictionary(Of String, String)) As String
            Dim id As String = ""
            For Each name As String In New String() {"cpu family", "model", "stepping"}
                Dim value As Integer
                If fields.ContainsKey(name) AndAlso Integer.TryParse(fields(name), value) Then id &= value.ToString("X2")
            Next
            Return id
        End Function

        <DllImport("libc", SetLastError:=True)>
        Private Shared Function statvfs(ByVal path As String, ByVal buf As IntPtr) As Integer
        End Function

        ' The file system id of "/" as eight hex digits, like a volume serial number.
        Private Shared Function RootFileSystemId() As String
            Dim buf As IntPtr = Marshal.AllocHGlobal(256)
            Try
                If statvfs("/", buf) <> 0 Then Throw New ManagementException("statvfs failed")
                ' struct statvfs: eight unsigned longs, then f_fsid.
                Dim fsid As Long = Marshal.ReadInt64(buf, 8 * 8)
                Return (fsid And &HFFFFFFFFL).ToString("X8")
            Finally
                Marshal.FreeHGlobal(buf)
            End Try
        End Function
    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
