' Hosts an error text box above a button that closes the form, and on each resize refits both
' controls to the form's current size, with the button kept directly beneath the text.
Partial Friend Class Form5
	Inherits System.Windows.Forms.Form

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        Me.Close()

    End Sub

    Private Sub Form5_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize

        Me.ErrorText1.Width = Me.Width - 30
        ' The height is only changed while the form is taller than 70, so the text box never gets
        ' a zero or negative height.
        If (Me.Height - 70) > 0 Then
            Me.ErrorText1.Height = Me.Height - 70
        End If
        Me.Command1.Width = Me.ErrorText1.Width
        Me.Command1.Top = Me.ErrorText1.Top + Me.ErrorText1.Height

    End Sub

End Class
