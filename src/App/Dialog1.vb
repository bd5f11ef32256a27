' A modal dialog whose OK and Cancel buttons set DialogResult before closing, so the ShowDialog
' call in the About box returns which button was pressed.
Namespace Speaker
Public Class Dialog1
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' Does nothing when the dialog loads.
    ''' </summary>
    Private Sub Dialog1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
End Namespace
