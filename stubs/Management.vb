' Stand-in for WMI device events (System.Management), which Mono does not implement.
' A device arrival is a sensor device file that appears in the folder named by SENSOR_DEVICES.
Imports System.Threading
Imports Microsoft.WindowsAPICodePack.Sensors

Namespace System.Management

    ''' <summary>
    ''' The program makes one query, for device arrivals (Win32_DeviceChangeEvent, EventType 2),
    ''' and that is what the watcher reports.
    ''' </summary>
    Public Class WqlEventQuery

        Public Sub New(queryExpression As String)
        End Sub

    End Class

    Public Class EventArrivedEventArgs
        Inherits EventArgs
    End Class

    Public Class ManagementEventWatcher

        Private Const CheckInterval As Integer = 250
        Private _known As HashSet(Of String)
        Private _check As Timer

        Public Event EventArrived(sender As Object, e As EventArrivedEventArgs)

        Public Sub New(query As WqlEventQuery)
        End Sub

        Public Sub Start()
            SyncLock Me
                _known = New HashSet(Of String)(SensorManager.DeviceFiles())
                _check = New Timer(AddressOf Check, Nothing, CheckInterval, Timeout.Infinite)
            End SyncLock
        End Sub

        Public Sub [Stop]()
            SyncLock Me
                If _check IsNot Nothing Then _check.Dispose()
                _check = Nothing
            End SyncLock
        End Sub

        ''' <summary>
        ''' Raises EventArrived, from a worker thread, for each device file that appeared since the
        ''' last check. A removed device's file that comes back arrives again.
        ''' </summary>
        Private Sub Check(state As Object)
            SyncLock Me
                If _check Is Nothing Then Return
                Dim present = SensorManager.DeviceFiles()
                For Each file In present
                    If _known.Add(file) Then RaiseEvent EventArrived(Me, New EventArrivedEventArgs())
                Next
                _known.IntersectWith(present)
                _check.Change(CheckInterval, Timeout.Infinite)
            End SyncLock
        End Sub

    End Class

End Namespace
