' Draws a bitmap button onto a caller's Graphics and tests whether a point falls on it. Position
' and size live in one rectangle that both Paint and HitTest use. The two-argument constructor
' sizes that rectangle from the image; with the name-only constructor, Width, Height and SetPos
' must be set before the button can be hit or drawn at any size. Pushed selects the alternate
' image at paint time, and Transparent keys out the colour of the image's top-left pixel. Errors
' inside the methods are caught and logged only when Config.Debug is set, so callers get default
' results instead of exceptions.
Imports System
Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.Forms
Imports Microsoft.WindowsMobile.Status
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class drateTixButton

#Region "Field"

    ''' <summary>
    ''' Rectangle used for both drawing and hit testing; SetPos updates its location, and the Width
    ''' and Height setters update its size.
    ''' </summary>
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
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property

    Public Property Owner() As Form
        Get
            Return m_owner
        End Get
        Set(ByVal value As Form)
            m_owner = value
        End Set
    End Property

    Public Property LeftLimit() As Integer
        Get
            Return m_leftLimit
        End Get
        Set(ByVal value As Integer)
            m_leftLimit = value
        End Set
    End Property

    Public Property RightLimit() As Integer
        Get
            Return Me.m_rightLimit
        End Get
        Set(ByVal value As Integer)
            Me.m_rightLimit = value
        End Set
    End Property

    Public Property InvalidateArea() As Rectangle
        Get
            Return m_InvalidateArea
        End Get
        Set(ByVal value As Rectangle)
            m_InvalidateArea = value
        End Set
    End Property

    Public Property Image() As Bitmap
        Get
            Return m_image
        End Get
        Set(ByVal value As Bitmap)
            m_image = value
        End Set
    End Property


    Public Property ImageDown() As Bitmap
        Get
            Return m_imageDown
        End Get
        Set(ByVal value As Bitmap)
            m_imageDown = value
        End Set
    End Property

    Public Property Enabled() As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
        End Set
    End Property

    Public Property Transparent() As Boolean
        Get
            Return m_Transparent
        End Get
        Set(ByVal value As Boolean)
            m_Transparent = value
        End Set
    End Property

    Public Property Visible() As Boolean
        Get
            Return m_Visible
        End Get
        Set(ByVal value As Boolean)
            m_Visible = value
        End Set
    End Property

    Public Property Width() As Integer
        Get
            Return m_Width
        End Get
        Set(ByVal value As Integer)
            ' Resizing the client rectangle here is what gives the button an area to draw into and
            ' be hit in; m_Width alone is only reported back.
            m_Width = value
            m_clientArea.Width = value
        End Set
    End Property

    Public Property Height() As Integer
        Get
            Return m_Height
        End Get
        Set(ByVal value As Integer)
            m_Height = value
            m_clientArea.Height = value
        End Set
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

#End Region

    ''' <summary>
    ''' Starts enabled and visible but with an empty rectangle, so HitTest returns False until a
    ''' size is given.
    ''' </summary>
    Public Sub New(ByVal name As String)
        m_Name = name
        m_Enabled = True
        m_Visible = True
    End Sub

    ''' <summary>
    ''' The button takes the size of its image.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal owner As Form, ByVal position As Point, ByVal image As Bitmap)
        Me.New(name)
        m_owner = owner
        m_image = image
        SetPos(position)
        ' image must not be Nothing, since its Width is read here without a guard and the
        ' constructor has no Try.
        Width = image.Width
        Height = image.Height
    End Sub

    Public Sub SetPos(ByVal position As Point)
        ' Moves without resizing; X, Y and ClientArea.Location always hold the same point after
        ' this.
        m_X = position.X
        m_Y = position.Y
        m_clientArea.Location = position
    End Sub

    Public Property Pushed() As Boolean
        Get
            Return m_pushed
        End Get
        Set(ByVal value As Boolean)
            m_pushed = value
        End Set
    End Property

    Public ReadOnly Property ClientArea() As Rectangle
        Get
            Return m_clientArea
        End Get
    End Property

    Public Sub Dispose()

        Try
            ' Assigning Nothing to a value-type field stores its default, so Enabled and Visible
            ' become False and later HitTest and Paint calls do nothing.
            m_clientArea = New Rectangle
            m_owner = Nothing
            m_pushed = False
            start = New Point
            m_leftLimit = Nothing
            m_rightLimit = Nothing
            m_InvalidateArea = New Rectangle
            m_Enabled = Nothing
            m_Name = Nothing
            m_Transparent = Nothing
            m_Visible = Nothing
            m_Width = Nothing
            m_Height = Nothing
            m_X = Nothing
            m_Y = Nothing
        Catch ex As Exception
            If Config.Debug Then WriteLog("MyImageButton Dispose Error: " & ex.Message)
        End Try

    End Sub

    Public Function HitTest(ByVal x As Integer, ByVal y As Integer) As Boolean

        Try
            ' A disabled or hidden button never reports a hit, whatever its rectangle.
            If (m_Enabled And m_Visible) Then
                ' Contains includes the left and top edges but not the right and bottom: for a
                ' 40x30 button at (10,20), x from 10 to 49 and y from 20 to 49 are hits, while x =
                ' 50 is not.
                Return m_clientArea.Contains(x, y)
            Else
                Return False
            End If
        Catch ex As Exception
            ' After a caught error the function ends without a Return and so yields False.
            If Config.Debug Then WriteLog("MyImageButton HitTest Error: " & ex.Message)
        End Try
    End Function

    Public Sub Paint(ByVal gx As Graphics)

        Dim pushedAttributes As Imaging.ImageAttributes
        Dim transColor As System.Drawing.Color

        Try
            If (Me.m_Visible) Then
                ' With no normal image nothing is drawn, even when a pushed image exists.
                If (Nothing Is Me.m_image) Then
                    Exit Sub
                End If
                ' The pushed image is drawn only when Pushed is set and ImageDown exists;
                ' otherwise the normal image is shown even while pushed.
                If Not (Me.m_pushed) OrElse (Nothing Is Me.m_imageDown) Then
                    If (Me.m_Transparent) Then
                        Using imageAttributes As New Imaging.ImageAttributes

                            Dim colorTransparent As Color = GetTransparentColor(Me.m_image)
                            ' Giving the same colour as both low and high bound makes only that
                            ' exact colour transparent.
                            imageAttributes.SetColorKey(colorTransparent, colorTransparent)
                            ' The whole source image is scaled into the client rectangle, so it
                            ' stretches if Width or Height were set to differ from the image size.
                            gx.DrawImage(Me.m_image, Me.m_clientArea, 0, 0, Me.m_image.Width, Me.m_image.Height, GraphicsUnit.Pixel, imageAttributes)
                        End Using
                    Else


                        gx.DrawImage(Me.m_image, Me.m_clientArea, New Rectangle(0, 0, Me.m_image.Width, Me.m_image.Height), GraphicsUnit.Pixel)
                    End If

                Else
                    If (Me.m_Transparent) Then
                        ' Same drawing as the normal branch, but for ImageDown, whose own top-left
                        ' pixel picks the key colour; the attributes are disposed in Finally.
                        pushedAttributes = New ImageAttributes
                        Try
                            transColor = GetTransparentColor(Me.m_imageDown)
                            pushedAttributes.SetColorKey(transColor, transColor)
                            gx.DrawImage(Me.m_imageDown, Me.m_clientArea, 0, 0, Me.m_imageDown.Width, Me.m_imageDown.Height, GraphicsUnit.Pixel, pushedAttributes)
                        Finally
                            If pushedAttributes IsNot Nothing Then
                                pushedAttributes.Dispose()
                            End If
                        End Try
                    Else
                        gx.DrawImage(Me.m_imageDown, Me.m_clientArea, New Rectangle(0, 0, Me.m_imageDown.Width, Me.m_imageDown.Height), GraphicsUnit.Pixel)
                    End If

                End If
            End If

        Catch ex As Exception
            If Config.Debug Then WriteLog("MyImageButton Paint Error: " & ex.Message)
        End Try

    End Sub

    Private Function GetTransparentColor(ByVal image As Bitmap) As Color

        Try
            ' The top-left pixel is taken as the background colour; if reading it fails, the
            ' function returns Nothing, which for Color is Color.Empty.
            Return image.GetPixel(0, 0)
        Catch ex As Exception
            If Config.Debug Then WriteLog("MyImageButton GetTransparentColor Error: " & ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Get this instance pos.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPos() As Point

        Try
            ' On a caught error the function returns an empty Point, (0,0).
            Return New Point(Me.m_X, Me.m_Y)
        Catch ex As Exception
            If Config.Debug Then WriteLog("MyImageButton GetPos Error: " & ex.Message)
        End Try

    End Function

End Class
