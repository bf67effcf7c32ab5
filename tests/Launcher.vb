Imports System.Reflection
Imports Microsoft.Win32

''' <summary>
''' Test helpers: a clean registry with the defaults loaded, and the launcher's form shown the way
''' the program starts it, with its private state read through reflection.
''' </summary>
Public Module Launcher

    Public Const StateKey As String = "System\State"

    Public Sub FreshSettings()
        Config.Scala = 1
        Config.TopFont = New Font("Tahoma", 8, FontStyle.Bold)
        DelMyReg()
        Registry.LocalMachine.CreateSubKey(StateKey).Close()
        Registry.LocalMachine.DeleteSubKeyTree(StateKey)
        LoadSettings("")
        LoadAllPages()
    End Sub

    Public Sub SetState(ByVal Name As String, ByVal Value As Object)
        Registry.SetValue("HKEY_LOCAL_MACHINE\" & StateKey, Name, Value)
    End Sub

    ''' <summary>
    ''' Starts the launcher with the settings given as name/value pairs in the registry, and no
    ''' welcome animation.
    ''' </summary>
    Public Function Start(ByVal ParamArray Settings() As String) As TestLauncher
        FreshSettings()
        SetMyReg("ViewWelcome", "False")
        For i As Integer = 0 To Settings.Length - 1 Step 2
            SetMyReg(Settings(i), Settings(i + 1))
        Next
        Dim L As New TestLauncher
        L.Show()
        L.Settle()
        Return L
    End Function

    ''' <summary>
    ''' Runs Action while a timer hands every modal window it opens to Handle, once each, and
    ''' returns the texts of the message boxes among them.
    ''' </summary>
    Public Function WithDialogs(ByVal Handle As Action(Of Form), ByVal Action As Action) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Seen As New HashSet(Of Form)
        Using T As New Timer
            T.Interval = 100
            AddHandler T.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       If F.Modal AndAlso F.Visible AndAlso Seen.Add(F) Then
                                           Dim Text As FieldInfo = F.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                           If Text IsNot Nothing Then Texts.Add(CStr(Text.GetValue(F)))
                                           Handle(F)
                                       End If
                                   Next
                               End Sub
            T.Start()
            Action()
        End Using
        Return Texts
    End Function

    ''' <summary>
    ''' Runs Action answering each message box with Reply; returns their texts.
    ''' </summary>
    ''' <summary>
    ''' Taps a drawn button of a full-screen form: the pointer goes to the button and the form gets
    ''' its click, as a tap gives it.
    ''' </summary>
    Public Sub Tap(ByVal F As Form, ByVal ButtonField As String)
        Dim B As drateTixButton = F.GetType.GetField(ButtonField, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(F)
        TapAt(F, New Point(B.X + B.Width \ 2, B.Y + B.Height \ 2))
    End Sub

    Public Sub TapAt(ByVal F As Form, ByVal Where As Point)
        Cursor.Position = Where
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(F, {EventArgs.Empty})
    End Sub

    Public Function Answering(ByVal Reply As DialogResult, ByVal Action As Action) As List(Of String)
        Return WithDialogs(Sub(F) F.DialogResult = Reply, Action)
    End Function

End Module

Public Class TestLauncher
    Inherits drateTix

    Public Sub Settle()
        For i As Integer = 1 To 3
            Refresh()
            Application.DoEvents()
        Next
    End Sub

    Public Sub Press(ByVal Key As Keys)
        OnKeyDown(New KeyEventArgs(Key))
        Settle()
    End Sub

    Public Sub Swipe(ByVal FromX As Integer, ByVal ToX As Integer, ByVal Y As Integer)
        OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, FromX, Y, 0))
        OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, ToX, Y, 0))
        Settle()
    End Sub

    Public Function Field(ByVal Name As String) As Object
        Dim F As FieldInfo = GetType(drateTix).GetField(Name, BindingFlags.NonPublic Or BindingFlags.Instance)
        If F Is Nothing Then F = GetType(drateTix).GetField("_" & Name, BindingFlags.NonPublic Or BindingFlags.Instance)
        Return F.GetValue(Me)
    End Function

    Public Function Invoke(ByVal Name As String, ByVal ParamArray Args() As Object) As Object
        Return GetType(drateTix).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Me, Args)
    End Function

    Public Sub Tick()
        Invoke("tmrStat_Tick", Me, EventArgs.Empty)
        Settle()
    End Sub

    Public ReadOnly Property Icons() As List(Of drateTixButton)
        Get
            Return Field("MyImms")
        End Get
    End Property

    Public ReadOnly Property DockIcons() As List(Of drateTixButton)
        Get
            Return Field("MyBottomImms")
        End Get
    End Property

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then CType(Field("tmrStat"), Timer).Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
