' Stand-in for WMI's ManagementObject (System.Management), which Mono does not implement. It
' answers the one query the programs make, Win32_Processor's MaxClockSpeed in MHz, from what
' Linux reports of the processor.
Imports System.IO

Public Class ManagementObject
    Private ReadOnly Path As String

    Public Sub New(path As String)
        Me.Path = path
    End Sub

    Default Public ReadOnly Property Item(propertyName As String) As Object
        Get
            If Not Path.StartsWith("Win32_Processor") OrElse propertyName <> "MaxClockSpeed" Then
                Throw New NotSupportedException(Path & " " & propertyName)
            End If
            Const MaxFreq As String = "/sys/devices/system/cpu/cpu0/cpufreq/cpuinfo_max_freq"
            If File.Exists(MaxFreq) Then Return CUInt(Long.Parse(File.ReadAllText(MaxFreq).Trim) \ 1000)
            For Each line As String In File.ReadAllLines("/proc/cpuinfo")
                If line.StartsWith("cpu MHz") Then
                    Return CUInt(Math.Round(Double.Parse(line.Split(":"c)(1).Trim, Globalization.CultureInfo.InvariantCulture)))
                End If
            Next
            Throw New NotSupportedException(propertyName)
        End Get
    End Property
End Class
