' Draws a bitmap button onto a Graphics supplied by the caller and reports whether a point falls
' inside it. Paint uses the pushed image only while Pushed is set and a pushed bitmap exists, and
' otherwise the normal image, scaled to ClientArea. With Transparent set, the color of the image's
' top-left pixel is keyed out. HitTest reports a hit only when the button is both enabled and
' visible. Each method catches its own exceptions and logs them when Config.Debug is on, so
' callers get a default value instead of an exception.
Imports System.Drawing.Imaging

Public Class MyImageButton
    ' implementacion de un boton personalizado

    Private m_clientArea As Rectangle
    Private m_owner As Form
    Private m_image As Bitmap
    Private m_imageDown As Bitmap
    Private m_pushed As Boolean
    Private start As Point
    Private m_leftLimit As Integer
    Private m_rightLimit As Integer
    Private m_InvalidateArea As Rectangle
    Private m_Enabled As Boolean
    Private m_Name As String
    Private m_Transparent As Boolean
    Private m_Visible As Boolean
    Private m_Width As Integer
    Private m_Height As Integer
    Private m_X As Integer
    Private m_Y As Integer

    Public Property Name() As String
        Set(ByVal Value As String)
            m_Name = Value
        End Set
        Get
            Return m_Name
        End Get
    End Property

    Public Property Owner() As Form
        Set(ByVal Value As Form)
            m_owner = Value
        End Set
        Get
            Return m_owner
        End Get
    End Property

    Public Property LeftLimit() As Integer
        Set(ByVal Value As Integer)
            m_leftLimit = Value
        End Set
        Get
            Return m_leftLimit
        End Get
    End Property

    Public Property RightLimit() As Integer
        Set(ByVal Value As Integer)
            m_rightLimit = Value
        End Set
        Get
            Return m_rightLimit
        End Get
    End Property

    Public Property InvalidateArea() As Rectangle
        Set(ByVal Value As Rectangle)
            m_InvalidateArea = Value
        End Set
        Get
            Return m_InvalidateArea
        End Get
    End Property

    Public ReadOnly Property Image() As Bitmap
        Get
            Return Me.m_image
        End Get
    End Property

    Public Property ImageDown() As Bitmap
        Get
            Return m_imageDown
        End Get
        Set(ByVal Value As Bitmap)
            m_imageDown = Value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Set(ByVal Value As Boolean)
            m_Enabled = Value
        End Set
        Get
            Return m_Enabled
        End Get
    End Property

    Public Property Transparent() As Boolean
        Set(ByVal Value As Boolean)
            m_Transparent = Value
        End Set
        Get
            Return m_Transparent
        End Get
    End Property

    Public Property Visible() As Boolean
        Set(ByVal Value As Boolean)
            m_Visible = Value
        End Set
        Get
            Return m_Visible
        End Get
    End Property

    Public ReadOnly Property Width() As Integer
        Get
            Return m_Width
        End Get
    End Property

    Public ReadOnly Property Height() As Integer
        Get
            Return m_Height
        End Get
    End Property

    Public ReadOnly Property X() As Integer
        Get
            Return m_X
        End Get
    End Property

    Public ReadOnly Property Y() As Integer
        Get
            Return m_Y
        End Get
    End Property

    Public Property Pushed() As Boolean
        Set(ByVal Value As Boolean)
            Me.m_pushed = Value
        End Set
        Get
            Return m_pushed
        End Get
    End Property

    Public ReadOnly Property ClientArea() As Rectangle
        Get
            Return m_clientArea
        End Get
    End Property

    ''' <summary>
    ''' Value-type fields assigned Nothing take their defaults: False, zero, or an empty Rectangle
    ''' or Point.
    ''' </summary>
    Public Sub Dispose()
        Try
            m_clientArea = Nothing
            m_owner = Nothing
            m_pushed = Nothing
            start = Nothing
            m_leftLimit = Nothing
            m_rightLimit = Nothing
            m_InvalidateArea = Nothing
            m_Enabled = Nothing
            m_Name = Nothing
            m_Transparent = Nothing
            m_Visible = Nothing
            m_Width = Nothing
            m_Height = Nothing
            m_X = Nothing
            m_Y = Nothing
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("MyImageButton Dispose Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rectangle.Contains includes the left and top edges but excludes the right and bottom. For an
    ''' area at X 10 that is 40 wide, x = 50 misses. If an exception occurs, the function ends
    ''' without a Return and yields False.
    ''' </summary>
    Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As Boolean
        Try
            If (Me.m_Enabled And Me.m_Visible) Then
                Return m_clientArea.Contains(x, y)
            Else
                Return False
            End If
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("MyImageButton HitTest Error: " & ex.Message)
        End Try
    End Function

    Public Sub Paint(ByVal gx As Graphics)
        Try
            If Me.m_Visible = True Then
                ' Without a normal image nothing is drawn at all, even while pushed with a pushed
                ' image present.
                If m_image Is Nothing Then Exit Sub
                ' Falling back to the normal image keeps a pressed button visible when it has no
                ' pushed bitmap.
                If Me.m_pushed = False OrElse m_imageDown Is Nothing Then
                    ' Normal image if not pushed or pushed image is nothing
                    If m_Transparent = True Then
                        Dim attr As New ImageAttributes()
                        ' Better to find this color once during loadimage
                        Dim c As Color = GetTransparentColor(m_image)
                        ' The low and high keys are the same color, so only pixels that exactly
                        ' match the corner color become transparent.
                        attr.SetColorKey(c, c)
                        ' The whole source bitmap is stretched to fill m_clientArea, so a 32x32
                        ' image in a 48x48 area is scaled by 1.5.
                        gx.DrawImage(m_image, m_clientArea, 0, 0, m_image.Width, m_image.Height, GraphicsUnit.Pixel, attr)
                        ' A new ImageAttributes is built on every Paint call, so each one is
                        ' released right after its draw.
                        attr.Dispose()
                    Else
                        gx.DrawImage(m_image, m_clientArea, New Rectangle(0, 0, m_image.Width, m_image.Height), GraphicsUnit.Pixel)
                    End If
                ElseIf m_Transparent = True Then
                    Dim attr As New ImageAttributes()
                    ' Better to find this color once during loadimage
                    Dim c As Color = GetTransparentColor(m_imageDown)
                    attr.SetColorKey(c, c)
                    gx.DrawImage(m_imageDown, m_clientArea, 0, 0, m_imageDown.Width, m_imageDown.Height, GraphicsUnit.Pixel, attr)
                    attr.Dispose()
                Else
                    gx.DrawImage(m_imageDown, m_clientArea, New Rectangle(0, 0, m_imageDown.Width, m_imageDown.Height), GraphicsUnit.Pixel)
                End If
            End If
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("MyImageButton Paint Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The key color is the pixel at (0,0), so the background color must sit in that corner. On
    ''' failure, such as a Nothing image, the function returns the default Color.
    ''' </summary>
    Private Function GetTransparentColor(ByVal image As Bitmap) As Color
        Try
            Return image.GetPixel(0, 0)
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("MyImageButton GetTransparentColor Error: " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Built from the separate X and Y fields, not from ClientArea.
    ''' </summary>
    Public Function GetPos() As Point
        Try
            Return New Point(m_X, m_Y)
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("MyImageButton GetPos Error: " & ex.Message)
        End Try
    End Function
End Class
