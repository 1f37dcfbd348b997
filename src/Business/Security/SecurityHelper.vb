' Keeps the signed-in user's Identity in an application-domain data slot named by
' Consts.ApplicationDomain.CurrentIdentity. Later SetIdentity calls update that same object, so
' references obtained earlier see the change.
Namespace Business.Security
    ''' <summary>
    ''' 客户端安全信息帮助类
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SecurityHelper
        ''' <summary>
        ''' 设置用户信息
        ''' </summary>
        ''' <param name="id"></param>
        ''' <param name="name"></param>
        ''' <remarks></remarks>
        Public Shared Sub SetIdentity(ByVal id As String, ByVal name As String)
            ' This overload leaves an existing password alone and only replaces id and name. On
            ' first use, the new identity has no password.
            Dim currentIdentity = System.AppDomain.CurrentDomain.GetData(Consts.ApplicationDomain.CurrentIdentity)
            If currentIdentity Is Nothing Then
                currentIdentity = New Identity(id, name)
            Else
                ' DirectCast throws InvalidCastException if the slot holds anything other than an
                ' Identity.
                DirectCast(currentIdentity, Identity).ID = id
                DirectCast(currentIdentity, Identity).Name = name
            End If
            System.AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentIdentity, currentIdentity)
        End Sub

        Public Shared Sub SetIdentity(ByVal id As String, ByVal name As String, ByVal pwd As String)
            Dim currentIdentity = System.AppDomain.CurrentDomain.GetData(Consts.ApplicationDomain.CurrentIdentity)
            If currentIdentity Is Nothing Then
                currentIdentity = New Identity(id, name)
            Else
                DirectCast(currentIdentity, Identity).ID = id
                DirectCast(currentIdentity, Identity).Name = name
            End If
            ' The password is set whether the identity was just created or already stored, so this
            ' overload always replaces it.
            DirectCast(currentIdentity, Identity).Pwd = pwd
            System.AppDomain.CurrentDomain.SetData(Consts.ApplicationDomain.CurrentIdentity, currentIdentity)
        End Sub

        ''' <summary>
        ''' Returns the stored identity when there is one.
        ''' </summary>
        Public Shared Function GetIndentity() As Identity
            Dim currentIdentity = System.AppDomain.CurrentDomain.GetData(Consts.ApplicationDomain.CurrentIdentity)
            If currentIdentity IsNot Nothing Then
                Return currentIdentity
            End If
            ' A blank identity is returned but not stored, so changing it has no effect on later
            ' calls.
            Return New Identity("", "")
        End Function

    End Class
End Namespace
