' Holds the settings for one page of icons: a count plus separate lists of command strings, names,
' image paths, loaded bitmaps, pushed-state paths and bitmaps, and type strings. The getters hand
' out the live lists, so callers fill and change them in place, and each setter swaps in a
' different list object. Nothing here ties the list lengths to each other or to NIcos.
Imports Microsoft.VisualBasic
Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.Forms
Imports Microsoft.WindowsMobile.Status
Imports System.Drawing.Imaging


Public Class drateTixPage

    ''' <summary>
    ''' Icon count for the page; it is only stored here and never checked against the lists.
    ''' </summary>
    Private m_NIcos As Integer
    Private m_Coms As New List(Of String)
    Private m_Names As New List(Of String)
    Private m_PathIcos As New List(Of String)
    Private m_Icos As New List(Of Bitmap)
    Private m_PathIcosPush As New List(Of String)
    Private m_IcosPush As New List(Of Bitmap)
    Private m_TypeIco As New List(Of String)

#Region "New"

    Sub New()
        ' Without an argument the page is set for 11 icons.
        m_NIcos = 11
    End Sub

    Sub New(ByVal NIcos As Integer)
        m_NIcos = NIcos
    End Sub

#End Region

#Region "Property"

    Public Property NIcos() As Integer
        Get
            Return m_NIcos
        End Get
        Set(ByVal value As Integer)
            m_NIcos = value
        End Set
    End Property

    Public Property Coms() As List(Of String)
        Get
            Return m_Coms
        End Get
        Set(ByVal value As List(Of String))
            ' Replaces the list object; references taken earlier from the getter keep pointing at
            ' the old list.
            m_Coms = value
        End Set
    End Property

    Public Property Names() As List(Of String)
        Get
            Return m_Names
        End Get
        Set(ByVal value As List(Of String))
            m_Names = value
        End Set
    End Property

    Public Property PathIcos() As List(Of String)
        Get
            Return m_PathIcos
        End Get
        Set(ByVal value As List(Of String))
            m_PathIcos = value
        End Set
    End Property

    Public Property Icos() As List(Of Bitmap)
        Get
            Return m_Icos
        End Get
        Set(ByVal value As List(Of Bitmap))
            ' The bitmap lists are filled by callers; nothing here loads them from the path lists.
            m_Icos = value
        End Set
    End Property

    Public Property PathIcosPush() As List(Of String)
        Get
            Return m_PathIcosPush
        End Get
        Set(ByVal value As List(Of String))
            m_PathIcosPush = value
        End Set
    End Property

    Public Property IcosPush() As List(Of Bitmap)
        Get
            Return m_IcosPush
        End Get
        Set(ByVal value As List(Of Bitmap))
            m_IcosPush = value
        End Set
    End Property

    Public Property TypeIco() As List(Of String)
        Get
            Return Me.m_TypeIco
        End Get
        Set(ByVal value As List(Of String))
            Me.m_TypeIco = value
        End Set
    End Property

#End Region
  

End Class
