' Stand-in for WMI's System.Management, built in where the OS is not Windows (Mono's own throws
' NotImplementedException). It answers only what dBigCalculator_Load asks of Win32_LogicalDisk:
' DriveType and VolumeSerialNumber, taken from this machine's system volume, the filesystem at /.
Namespace Global.System.Management

    Public Class ManagementObject
        Public ReadOnly Properties As New Collections.Generic.Dictionary(Of String, PropertyData)

        Public Sub New(path As String)
            Properties("DriveType") = New PropertyData With {.Value = CUInt(New IO.DriveInfo("/").DriveType)}
            ' /proc/self/mountinfo: "id parent major:minor root mount-point ..."; the last mount on /
            ' is the one in use. Its device number, major * 2^20 + minor, gives eight hex digits.
            For Each line As String In IO.File.ReadAllLines("/proc/self/mountinfo")
                Dim f() As String = line.Split(" "c)
                If f(4) = "/" Then
                    Dim dev() As String = f(2).Split(":"c)
                    Properties("VolumeSerialNumber") = New PropertyData With {.Value = (CLng(dev(0)) * 1048576 + CLng(dev(1))).ToString("X8")}
                End If
            Next
        End Sub
    End Class

    Public Class PropertyData
        Public Value As Object
    End Class
End Namespace
