''' <summary>
''' Shows strPN, the product name and version, with title and button texts from SearchTxt in the set
''' language; OK closes it.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = SearchTxt("frmAbout@frmAbout")
        lblProduct.Text = strPN
        btnOk.Text = SearchTxt("frmAbout@btnOk")
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

End Class
