''' <summary>
''' Keeps per-icon data in seven parallel arrays that share one index: command and name strings,
''' normal and pushed image paths and bitmaps, and a type string. Both constructors and the NIcos
''' setter give every array the same upper bound, so entry i across all arrays describes one icon.
''' The array properties hand out and take the arrays themselves, not copies, so callers fill them
''' in place.
''' </summary>
Public Class MyIcons
    ' soporte para iconos con dibujo dependiente de pulsacion
    Private m_NIcos As Integer
    Private m_Coms() As String
    Private m_Names() As String
    Private m_PathIcos() As String
    Private m_Icos() As Bitmap
    Private m_PathIcosPush() As String
    Private m_IcosPush() As Bitmap
    Private m_TypeIco() As String

    Public Sub New()
        m_NIcos = 11
        ReDim m_Coms(m_NIcos)
        ReDim m_Names(m_NIcos)
        ReDim m_PathIcos(m_NIcos)
        ReDim m_Icos(m_NIcos)
        ReDim m_PathIcosPush(m_NIcos)
        ReDim m_IcosPush(m_NIcos)
        ReDim m_TypeIco(m_NIcos)
    End Sub

    Public Sub New(ByVal NIcos As Integer)
        m_NIcos = NIcos
        ReDim m_Coms(m_NIcos)
        ReDim m_Names(m_NIcos)
        ReDim m_PathIcos(m_NIcos)
        ReDim m_Icos(m_NIcos)
        ReDim m_PathIcosPush(m_NIcos)
        ReDim m_IcosPush(m_NIcos)
        ReDim m_TypeIco(m_NIcos)
    End Sub

    Public Property NIcos() As Integer
        Get
            Return m_NIcos
        End Get
        Set(ByVal Value As Integer)
            m_NIcos = Value
            ' All seven arrays are reallocated here. ReDim without Preserve drops their current
            ' contents.
            ReDim m_Coms(m_NIcos)
            ReDim m_Names(m_NIcos)
            ReDim m_PathIcos(m_NIcos)
            ReDim m_Icos(m_NIcos)
            ReDim m_PathIcosPush(m_NIcos)
            ReDim m_IcosPush(m_NIcos)
            ReDim m_TypeIco(m_NIcos)
        End Set
    End Property

    ''' <summary>
    ''' Assigning a new array leaves m_NIcos untouched, so NIcos can disagree with the real length.
    ''' The Array value is converted to String() at run time, which needs Option Strict Off and
    ''' throws InvalidCastException for another element type.
    ''' </summary>
    Public Property Coms() As Array
        Get
            Return m_Coms
        End Get
        Set(ByVal Value As Array)
            m_Coms = Value
        End Set
    End Property

    Public Property Names() As Array
        Get
            Return m_Names
        End Get
        Set(ByVal Value As Array)
            m_Names = Value
        End Set
    End Property

    Public Property PathIcos() As Array
        Get
            Return m_PathIcos
        End Get
        Set(ByVal Value As Array)
            m_PathIcos = Value
        End Set
    End Property

    ''' <summary>
    ''' Icos and IcosPush convert to Bitmap() the same way. The getter returns the stored array, so
    ''' writing into it changes this object's data.
    ''' </summary>
    Public Property Icos() As Array
        Get
            Return m_Icos
        End Get
        Set(ByVal Value As Array)
            m_Icos = Value
        End Set
    End Property

    Public Property PathIcosPush() As Array
        Get
            Return m_PathIcosPush
        End Get
        Set(ByVal Value As Array)
            m_PathIcosPush = Value
        End Set
    End Property

    Public Property IcosPush() As Array
        Get
            Return m_IcosPush
        End Get
        Set(ByVal Value As Array)
            m_IcosPush = Value
        End Set
    End Property

    Public Property TypeIco() As Array
        Get
            Return m_TypeIco
        End Get
        Set(ByVal Value As Array)
            m_TypeIco = Value
        End Set
    End Property
End Class
