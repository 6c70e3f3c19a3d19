' Stand-in for WMI's System.Management, which Mono does not implement: the members the
' program calls. It answers the program's thermal-zone query from the kernel's thermal zones,
' each thermal_zone*/temp under /sys/class/thermal, or under the folder that THERMAL_ROOT names.
Imports System.IO

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Public Sub New(scope As String, query As String)
        End Sub

        ''' <summary>
        ''' One ManagementObject a zone, in the zones' order. No zone throws the message that WMI
        ''' gives for a query that the computer does not support.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim ThermalRoot As String = Environment.GetEnvironmentVariable("THERMAL_ROOT")
            If String.IsNullOrEmpty(ThermalRoot) Then ThermalRoot = "/sys/class/thermal"

            Dim Zones As New ManagementObjectCollection
            If Directory.Exists(ThermalRoot) Then
                Dim ZoneFolders As String() = Directory.GetDirectories(ThermalRoot, "thermal_zone*")
                Array.Sort(ZoneFolders)
                For Each ZoneFolder As String In ZoneFolders
                    Dim TempFile As String = Path.Combine(ZoneFolder, "temp")
                    If File.Exists(TempFile) Then
                        ' Millidegrees Celsius become tenths of a kelvin, as WMI gives them.
                        Zones.Add(New ManagementObject(Integer.Parse(File.ReadAllText(TempFile).Trim()) \ 100 + 2732))
                    End If
                Next
            End If
            If Zones.Count = 0 Then Throw New ManagementException("サポートされていません")
            Return Zones
        End Function

        ''' <summary>Holds nothing to release: each Get reads the files anew.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    ''' <summary>
    ''' The zones that one Get found. Like the searcher, it holds nothing to release.
    ''' </summary>
    Public Class ManagementObjectCollection
        Inherits List(Of ManagementObject)
        Implements IDisposable

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    ''' <summary>
    ''' One thermal zone. Its one property is CurrentTemperature, in tenths of a kelvin.
    ''' </summary>
    Public Class ManagementObject

        Private ReadOnly CurrentTemperature As Integer

        Friend Sub New(CurrentTemperature As Integer)
            Me.CurrentTemperature = CurrentTemperature
        End Sub

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return CurrentTemperature
            End Get
        End Property

    End Class

    Public Class ManagementException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
