' Stand-in for Microsoft.WindowsMobile.Status (Windows Mobile's device state), which this machine
' does not have. Each value is read from this machine's registry under
' HKEY_LOCAL_MACHINE\System\State, under the property's own name, with a plain default when absent.
' A SystemState or RegistryState object checks its value once a second on a Windows Forms Timer,
' until Dispose, and raises Changed on the UI thread when the value has changed.
Imports Microsoft.Win32

Namespace Global.Microsoft.WindowsMobile.Status

    Public Enum SystemProperty
        ConnectionsCount
        DevicePaused
        DisplayRotation
        PhoneIncomingCallerNumber
        PhoneOperator
        PowerBatteryState
        PowerBatteryStrength
    End Enum

    Public Enum BatteryLevel
        VeryLow
        Low
        Medium
        High
        VeryHigh
    End Enum

    Public Enum BatteryState
        Normal
        Charging
    End Enum

    Public Class ChangeEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ChangeEventHandler(ByVal sender As Object, ByVal args As ChangeEventArgs)

    ''' <summary>
    ''' Reads a value once a second, seeing what other programs wrote, and calls Raise when it
    ''' differs from the value read before.
    ''' </summary>
    Friend Class StateWatch
        Private WithEvents Tmr As New Timer
        Private ReadOnly ReadValue As Func(Of Object)
        Private ReadOnly Raise As Action
        Private Last As Object

        Public Sub New(ByVal ReadValue As Func(Of Object), ByVal Raise As Action)
            Me.ReadValue = ReadValue
            Me.Raise = Raise
            Last = ReadValue()
            Tmr.Interval = 1000
            Tmr.Enabled = True
        End Sub

        Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
            Global.drateTix.Utils.RefreshRegistry()
            Dim Value As Object = ReadValue()
            If Equals(Value, Last) Then Exit Sub
            Last = Value
            Raise()
        End Sub

        Public Sub Dispose()
            Tmr.Dispose()
        End Sub
    End Class

    Public Class SystemState
        Public Const StateKey As String = "HKEY_LOCAL_MACHINE\System\State"

        Public Event Changed As ChangeEventHandler
        Private ReadOnly Watch As StateWatch

        ''' <summary>
        ''' PhoneOperator is kept as PhoneOperatorName; the other properties under their own names.
        ''' </summary>
        Public Sub New(ByVal [property] As SystemProperty)
            Dim name As String = If([property] = SystemProperty.PhoneOperator, "PhoneOperatorName", [property].ToString)
            Watch = New StateWatch(Function() Read(name, Nothing), Sub() RaiseEvent Changed(Me, New ChangeEventArgs))
        End Sub

        Public Sub Dispose()
            Watch.Dispose()
        End Sub

        Private Shared Function Read(ByVal name As String, ByVal [default] As Object) As Object
            Dim value As Object = Registry.GetValue(StateKey, name, Nothing)
            If value Is Nothing Then Return [default]
            Return value
        End Function

        Private Shared Function Count(ByVal name As String) As Integer
            Return CInt(Read(name, 0))
        End Function

        Public Shared ReadOnly Property PhoneMissedCalls() As Integer
            Get
                Return Count("PhoneMissedCalls")
            End Get
        End Property

        Public Shared ReadOnly Property MessagingSmsUnread() As Integer
            Get
                Return Count("MessagingSmsUnread")
            End Get
        End Property

        Public Shared ReadOnly Property MessagingMmsUnread() As Integer
            Get
                Return Count("MessagingMmsUnread")
            End Get
        End Property

        Public Shared ReadOnly Property MessagingTotalEmailUnread() As Integer
            Get
                Return Count("MessagingTotalEmailUnread")
            End Get
        End Property

        Public Shared ReadOnly Property MessagingVoiceMailTotalUnread() As Integer
            Get
                Return Count("MessagingVoiceMailTotalUnread")
            End Get
        End Property

        Public Shared ReadOnly Property TasksActive() As Integer
            Get
                Return Count("TasksActive")
            End Get
        End Property

        Public Shared ReadOnly Property DisplayRotation() As Integer
            Get
                Return Count("DisplayRotation")
            End Get
        End Property

        Public Shared ReadOnly Property PhoneSignalStrength() As Integer
            Get
                Return Count("PhoneSignalStrength")
            End Get
        End Property

        Public Shared ReadOnly Property ConnectionsCount() As Integer
            Get
                Return Count("ConnectionsCount")
            End Get
        End Property

        Public Shared ReadOnly Property PhoneOperatorName() As String
            Get
                Return CStr(Read("PhoneOperatorName", String.Empty))
            End Get
        End Property

        ''' <summary>
        ''' The front window's caption, Chr(27) and its program's name. Absent from the registry, it
        ''' is this program's active window, so a running program sees itself in front.
        ''' </summary>
        Public Shared ReadOnly Property ActiveApplication() As String
            Get
                Dim caption As String = String.Empty
                If Form.ActiveForm IsNot Nothing Then caption = Form.ActiveForm.Text
                Dim Program As Global.System.Reflection.Assembly = Global.System.Reflection.Assembly.GetEntryAssembly()
                If Program Is Nothing Then Program = Global.System.Reflection.Assembly.GetExecutingAssembly()
                Return CStr(Read("ActiveApplication", caption & Chr(27) & Program.GetName().Name))
            End Get
        End Property

        Public Shared ReadOnly Property PowerBatteryStrength() As BatteryLevel
            Get
                Return CType([Enum].Parse(GetType(BatteryLevel), CStr(Read("PowerBatteryStrength", BatteryLevel.VeryHigh))), BatteryLevel)
            End Get
        End Property

        Public Shared ReadOnly Property PowerBatteryState() As BatteryState
            Get
                Return CType([Enum].Parse(GetType(BatteryState), CStr(Read("PowerBatteryState", BatteryState.Normal))), BatteryState)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Watches one registry value.
    ''' </summary>
    Public Class RegistryState
        Public Event Changed As ChangeEventHandler
        Private ReadOnly Watch As StateWatch

        Public Sub New(ByVal key As String, ByVal valueName As String)
            Watch = New StateWatch(Function() Registry.GetValue(key, valueName, Nothing), Sub() RaiseEvent Changed(Me, New ChangeEventArgs))
        End Sub

        Public Sub Dispose()
            Watch.Dispose()
        End Sub
    End Class

End Namespace
