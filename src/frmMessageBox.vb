''' <summary>
''' Message dialog whose link label opens the string stored through SetLink, and whose OK button
''' closes it.
''' </summary>
Public Class frmMessageBox

#Region "Declarações"

    Private strLink As String

#End Region

#Region "Propriedades"

    Public Property SetLink() As String
        Get
            Return strLink
        End Get
        Set(ByVal value As String)
            strLink = value
        End Set
    End Property

#End Region

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        Me.Close()

    End Sub

    Private Sub llbErro_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llbErro.LinkClicked

        ' Hands the stored string to the operating system to open, so SetLink must be set before
        ' the label is clicked.
        System.Diagnostics.Process.Start(strLink)

    End Sub

End Class
