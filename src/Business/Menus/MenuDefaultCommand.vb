' Menu click handler bound to one form Id: Execute, with the standard event signature, asks
' Helpers.FormsManager to open the registered form with that Id.
Namespace Business.Menus
    Public Class MenuDefaultCommand
        Implements Interfaces.Framework.IMenuCommand
        Private _formID As String
        Public Sub New(ByVal formID As String)
            _formID = formID
        End Sub
        Public Sub Execute(ByVal sender As Object, ByVal e As System.EventArgs) Implements Interfaces.Framework.IMenuCommand.Execute
            Helpers.FormsManager.OpenRegisterForm(_formID)
        End Sub

    End Class

End Namespace
