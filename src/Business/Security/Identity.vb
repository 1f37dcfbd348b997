' Holds a user's id, name and password as freely settable strings. SecurityHelper keeps one
' Identity in the application domain and updates it in place rather than replacing it.
Namespace Business.Security
    ''' <summary>
    ''' 用户身份类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Identity
        Private m_ID As String
        Private m_Name As String
        ''' <summary>
        ''' Starts as Nothing and is set only through Pwd. SecurityHelper's three-argument
        ''' SetIdentity sets it.
        ''' </summary>
        Private m_Pwd As String

        Public Sub New(ByVal id As String, ByVal name As String)
            m_Name = name
            m_ID = id
            ' The two-argument constructor never takes a password, so a new identity has Pwd
            ' Nothing until it is assigned.
            m_Pwd = Nothing
        End Sub
        ''' <summary>
        ''' 获取或设置用户编号
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ID() As String
            Get
                ' Returns the value unchanged; the setter performs no checks, so an empty or
                ' Nothing id is kept as given.
                Return m_ID
            End Get
            Set(ByVal value As String)
                m_ID = value
            End Set
        End Property

        ''' <summary>
        ''' 获取或设置用户名
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
            End Set
        End Property

        ''' <summary>
        ''' 获取或设置用户密码
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Pwd() As String
            Get
                Return m_Pwd
            End Get
            Set(ByVal value As String)
                m_Pwd = value
            End Set
        End Property
    End Class
End Namespace
