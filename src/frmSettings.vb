Imports System.IO

Public Class frmSettings

    Private strPN As String = "SylaVo Beta " & Application.ProductVersion
    Private strAppPath As String = Application.StartupPath & "\"
    'linguagem de antes, que volta quando o formulário fecha sem salvar
    Private strLanguage As String = My.Settings.Language


    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim bFound As Boolean
        Dim strNewDrive As String
        Dim arrDrvs() As String

        'armazenar os drives disponíveis em um array para comparações
        arrDrvs = Directory.GetLogicalDrives()

        'loop para formar todas as letras válidas com base no número
        'das letras, começando com "C"
        For i As Integer = 3 To 24

            bFound = False

            'pegando letras não inicializadas, colocando-as no array
            'e colocando no comboBox

            ' strNewDrive armazena as letras das unidades de C-X
            strNewDrive = Chr(i + 64) & ":\"

            'comparando elementos do array para ver se é igual a letra
            'da unidade. Se for, quebrará o Loop.
            For X As Integer = 0 To UBound(arrDrvs)

                If strNewDrive = arrDrvs(X) Then
                    bFound = True
                    Exit For
                End If
            Next X

            'NENHUMA LETRA DUPLICADA É ADICIONADA

            If Not bFound Then
                'adiciona letra não duplicada
                cboDriver.Items.Add(Mid(strNewDrive, 1, 2))
            End If

        Next i

        'Adiciona o Drive registrado na database
        cboDriver.Items.Add(My.Settings.DriverLetter)

        'pegando o drive da database
        cboDriver.SelectedItem = My.Settings.DriverLetter

        'verificando se há uma linguagem setada
        If My.Settings.Language.Length > 0 Then
            cboLanguage.SelectedItem = My.Settings.Language
        Else
            cboLanguage.SelectedIndex = 0
        End If

        'verificando se há um diretório Exnode setado
        txtMetadata.Text = IIf(My.Settings.ExNodePath = "", Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\SylaVo", My.Settings.ExNodePath)

        ChangeUILanguage()

    End Sub

    Private Sub ChangeUILanguage()

        Me.Text = SearchTxt("frmSettings@frmSettings")
        lblDrive.Text = SearchTxt("frmSettings@lblDrive")
        lblLanguage.Text = SearchTxt("frmSettings@lblLanguage")
        lblMetaPath.Text = SearchTxt("frmSettings@lblMetaPath")
        btnSave.Text = SearchTxt("frmSettings@btnSave")
        btnClose.Text = SearchTxt("frmSettings@btnClose")

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        My.Settings.Language = strLanguage
        Me.Close()
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim bIsLoggedIn As Boolean

        'verificando se o usuário está logado
        bIsLoggedIn = frmMain.StartToolStripMenuItem.Text = "Logout"

        If bIsLoggedIn Then
            MessageBox.Show(SearchTxt("frmSettings@txtMessage1"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        'setando os novos acessos e caminho na database
        My.Settings.DriverLetter = cboDriver.SelectedItem

        'verificando se o usário digitou a barra "\" no final do caminho do metadata
        If txtMetadata.Text.EndsWith("\") Then
            txtMetadata.Text = txtMetadata.Text.Substring(0, txtMetadata.Text.Length - 1)
        End If

        My.Settings.Language = cboLanguage.SelectedItem

        My.Settings.ExNodePath = txtMetadata.Text
        'salvando nas settings
        My.Settings.Save()

        'mudando linguagem
        frmMain.ChangeFrmMainUILanguage()

        Me.Close()

    End Sub

    Private Sub cboDriver_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDriver.KeyDown
        e.Handled = True
    End Sub

    Private Sub cboDriver_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboDriver.KeyPress
        e.Handled = True
    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLanguage.SelectedIndexChanged

        My.Settings.Language = cboLanguage.SelectedItem
        ChangeUILanguage()

    End Sub

End Class
