' Stand-in for NAudio.Wasapi's Core Audio types (MMDeviceEnumerator and friends), used where
' Windows' audio endpoints and COM are not there. Only the members AVR Audio Guard calls exist.
' The active render endpoints come from the environment variable AVRAG_ENDPOINTS:
'   ID|FriendlyName|DeviceFriendlyName;ID2|FriendlyName2|DeviceFriendlyName2
' The first endpoint is the default one. Unset or empty means no active endpoint, and then
' GetDefaultAudioEndpoint and GetDevice fail as they do on a machine without a device.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Namespace NAudio.CoreAudioApi

    Public Enum DataFlow
        Render
    End Enum

    Public Enum DeviceState
        Active = 1
    End Enum

    Public Enum Role
        Multimedia = 1
    End Enum

    Public Enum AudioClientShareMode
        [Shared]
    End Enum

    Public Class MMDevice
        Public ReadOnly Property ID As String
        Public ReadOnly Property FriendlyName As String
        Public ReadOnly Property DeviceFriendlyName As String

        Friend Sub New(id As String, friendlyName As String, deviceFriendlyName As String)
            Me.ID = id
            Me.FriendlyName = friendlyName
            Me.DeviceFriendlyName = deviceFriendlyName
        End Sub
    End Class

    Public Class MMDeviceCollection
        Private ReadOnly devices As List(Of MMDevice)

        Friend Sub New(devices As List(Of MMDevice))
            Me.devices = devices
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return devices.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As MMDevice
            Get
                Return devices(index)
            End Get
        End Property
    End Class

    Public Class MMDeviceEnumerator
        ' HRESULT_FROM_WIN32(ERROR_NOT_FOUND), what Windows answers for a missing endpoint.
        Private Const E_NOTFOUND As Integer = &H80070490

        Private Shared Function ReadEndpoints() As List(Of MMDevice)
            Dim devices As New List(Of MMDevice)
            Dim setting As String = Environment.GetEnvironmentVariable("AVRAG_ENDPOINTS")
            If String.IsNullOrEmpty(setting) Then Return devices
            For Each entry As String In setting.Split(";"c)
                If entry.Trim() = "" Then Continue For
                Dim parts() As String = entry.Split("|"c)
                Dim friendly As String = If(parts.Length > 1, parts(1), parts(0))
                Dim deviceFriendly As String = If(parts.Length > 2, parts(2), friendly)
                devices.Add(New MMDevice(parts(0), friendly, deviceFriendly))
            Next
            Return devices
        End Function

        Public Function EnumerateAudioEndPoints(dataFlow As DataFlow, dwStateMask As DeviceState) As MMDeviceCollection
            Return New MMDeviceCollection(ReadEndpoints())
        End Function

        Public Function GetDefaultAudioEndpoint(dataFlow As DataFlow, role As Role) As MMDevice
            Dim devices As List(Of MMDevice) = ReadEndpoints()
            If devices.Count = 0 Then Throw New COMException("Element not found.", E_NOTFOUND)
            Return devices(0)
        End Function

        Public Function GetDevice(id As String) As MMDevice
            For Each device As MMDevice In ReadEndpoints()
                If device.ID = id Then Return device
            Next
            Throw New COMException("Element not found.", E_NOTFOUND)
        End Function
    End Class

End Namespace
