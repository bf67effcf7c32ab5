' Stand-in for Microsoft.WindowsMobile.Status (Windows Mobile's device state), which this machine
' does not have. Each value is read from this machine's registry under
' HKEY_LOCAL_MACHINE\System\State, under the property's own name, with a plain default when absent.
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

    Public Class SystemState
        Public Const StateKey As String = "HKEY_LOCAL_MACHINE\System\State"

        Public Event Changed As ChangeEventHandler

        Public Sub New(ByVal [property] As SystemProperty)
        End Sub

        Public Sub Dispose()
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
    ''' Watches one registry value; nothing here raises Changed.
    ''' </summary>
    Public Class RegistryState
        Public Event Changed As ChangeEventHandler

        Public Sub New(ByVal key As String, ByVal valueName As String)
        End Sub

        Public Sub Dispose()
        End Sub
    End Class

End Namespace
