''' <summary>
''' Keeps four parallel arrays of command strings, names, icon paths and bitmaps, indexed together
''' per slot and all sized from NIcos.
''' </summary>
Public Class MyPage
    Private m_NIcos As Integer
    Private m_Coms() As String
    Private m_Names() As String
    Private m_PathIcos() As String
    Private m_Icos() As Bitmap

    Public Sub New()
        m_NIcos = 11
        ' ReDim with an upper bound of 11 gives each array 12 slots, indexes 0 to 11, and the
        ' other constructor likewise makes NIcos + 1.
        ReDim m_Coms(11)
        ReDim m_Names(11)
        ReDim m_PathIcos(11)
        ReDim m_Icos(11)
    End Sub

    Public Sub New(ByVal NIcos As Integer)
        m_NIcos = NIcos
        ReDim m_Coms(m_NIcos)
        ReDim m_Names(m_NIcos)
        ReDim m_PathIcos(m_NIcos)
        ReDim m_Icos(m_NIcos)
    End Sub

    Public Property NIcos() As Integer
        Get
            NIcos = m_NIcos
        End Get
        Set(ByVal Value As Integer)
            m_NIcos = Value
            ' ReDim without Preserve replaces the arrays, so setting NIcos drops every command,
            ' name, path and bitmap already stored.
            ReDim m_Coms(m_NIcos)
            ReDim m_Names(m_NIcos)
            ReDim m_PathIcos(m_NIcos)
            ReDim m_Icos(m_NIcos)
        End Set
    End Property

    ''' <summary>
    ''' Each array setter stores the given array as it is and leaves m_NIcos unchanged, so the count
    ''' and the array lengths can differ afterwards.
    ''' </summary>
    Public Property Coms() As Array
        Get
            Coms = m_Coms
        End Get
        Set(ByVal Value As Array)
            m_Coms = Value
        End Set
    End Property

    Public Property Names() As Array
        Get
            Names = m_Names
        End Get
        Set(ByVal Value As Array)
            m_Names = Value
        End Set
    End Property

    Public Property PathIcos() As Array
        Get
            PathIcos = m_PathIcos
        End Get
        Set(ByVal Value As Array)
            m_PathIcos = Value
        End Set
    End Property

    Public Property Icos() As Array
        Get
            Icos = m_Icos
        End Get
        Set(ByVal Value As Array)
            m_Icos = Value
        End Set
    End Property

End Class
