Namespace Speaker
''' <summary>
''' About_AlphaSpeaker : Form.  A class used for display assembly information.
''' </summary>
Public NotInheritable Class About_AlphaSpeaker

    Private Sub About_AlphaSpeaker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If the assembly does not have a Title specified in AssemblyInfo, then use
        ' the assembly file name with no extensions.
        Dim stringAssemblyTitle As String
        If My.Application.Info.Title <> "" Then
            stringAssemblyTitle = My.Application.Info.Title
        Else
            stringAssemblyTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' Initialize all of the text displayed on the About Box.
        Me.Text = String.Format("About {0}", stringAssemblyTitle)
        ' These assignments replace the placeholder texts set in the designer, so those texts
        ' never show at run time.
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' This is modal and blocks until the notice closes; the returned result is not read.
        Dialog1.ShowDialog()
    End Sub

End Class
End Namespace
