''' <summary>
''' A window whose close button does nothing but close it.
''' </summary>
Public Class Splash

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
