''' <summary>
''' Shows the application's product name and version in its label when it loads.
''' </summary>
Public Class FrmAbout

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Lbl_product.Text = Application.ProductName & " " & Application.ProductVersion
    End Sub
End Class
