' Carries menu settings read from configuration, only StarIndex, which ConfigMenus.ReadMenuSetting
' copies without adjustment.
Namespace Business.Menus
    <Serializable()> _
    Public Class MenuSetting
        Private m_starIndex As Integer
        Public Property StarIndex() As Integer
            Get
                Return Me.m_starIndex
            End Get
            Set(ByVal value As Integer)
                Me.m_starIndex = value
            End Set
        End Property
    End Class
End Namespace
