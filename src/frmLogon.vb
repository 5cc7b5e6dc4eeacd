Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class frmLogon

    ''' <summary>
    ''' Companion logo form, created with this form, shown in Load and closed in FormClosed.
    ''' </summary>
    Dim frmLogo As Form = New frmSylaVoLogo

    Private Sub frmLogon_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The logo is a separate top-level form, so it must be closed here or it stays open after
        ' the logon form goes away.
        Me.frmLogo.Close()

    End Sub

    Private Sub frmLogon_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' arredonda a região gráfica do formulário:
        Dim path As GraphicsPath = New GraphicsPath()
        ' Only corner size; the next steps round it down to a multiple of 10, so 50 stays 50 but
        ' 57 would become 50.
        Dim radius As Integer = 50
        Dim diameter As Integer = radius
        If (diameter Mod 10 <> 0) Then
            diameter = diameter - (diameter Mod 10)
        End If

        Dim arcRectBottomLeft As Rectangle = New Rectangle(0, Me.Height - diameter, diameter, diameter)
        Dim arcRectBottomRight As Rectangle = New Rectangle(Me.Width - diameter + 1, Me.Height - diameter, diameter, diameter)

        ' Top corners use arcs from 180 to 270 and 270 to 360 degrees; the +1 shifts the
        ' right-hand arc one pixel to the edge.
        path.AddArc(0, 0, diameter, diameter, 180, 90)
        path.AddArc(Me.Width - diameter + 1, 0, diameter, diameter, 270, 90)
        ' Middle band from y = diameter / 2 (25 here) down to Height - 25, so the straight sides
        ' join the corner arcs.
        path.AddRectangle(New Rectangle(0, diameter / 2, Me.Width, Me.Height - diameter))

        ' -270 is the same angle as 90, so this arc sweeps 90 to 180 for the bottom-left corner;
        ' 360 equals 0 for bottom-right.
        path.AddArc(arcRectBottomLeft, -270, 90)
        path.AddArc(arcRectBottomRight, 360, 90)

        ' The region is rebuilt on every paint, so it follows the current Width and Height.
        Me.Region = New Region(path)
        path.Dispose()

    End Sub

    Private Sub frmLogon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.frmLogo.Show()

        ' Keeps the logo 110 pixels above the logon form, aligned to its left edge.
        Me.frmLogo.Location = New Point(Me.Location.X, Me.Location.Y - 110)
        ' A saved user also restores the saved password, masks it and enables login; without a
        ' saved user, both boxes get the SearchTxt placeholder text instead.
        If My.Settings.User.Length > 0 Then
            Me.txtUser.Text = My.Settings.User
            If My.Settings.Password.Length > 0 Then
                Me.txtPassword.PasswordChar = "*"
                Me.txtPassword.Text = Decrypt(My.Settings.Password, "ENCRYPTION_KEY_PLACEHOLDER")
                Me.btnLogin.Enabled = True
            End If
        Else
            Me.txtUser.Text = SearchTxt("frmlogon@txtUser")
            Me.txtPassword.Text = SearchTxt("frmlogon@txtPassword")
        End If

        Me.chkSaveUserData.Checked = My.Settings.SaveUserData
        Me.ChangeUILanguage()

    End Sub

    Private Sub ChangeUILanguage()
        Me.chkSaveUserData.Text = SearchTxt("frmlogon@chkSaveUserData")
        Me.linkLogin.Text = SearchTxt("frmlogon@linkLogin")
        Me.btnLogin.Text = SearchTxt("frmlogon@btnLogin")
        Me.btnFechar.Text = SearchTxt("frmlogon@btnFechar")
        Me.btnCriarConta.Text = SearchTxt("frmlogon@btnCriarConta")
        Me.lblNaoUsuario.Text = SearchTxt("frmlogon@lblNaoUsuario")
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If Me.txtUser.Text.Length = 0 Then
            ' Empty fields disable login and move focus back; the password box's GotFocus handler
            ' enables it again.
            MsgBox(SearchTxt("frmlogon@Msgbox1"), MsgBoxStyle.Information, strPN)
            Me.btnLogin.Enabled = False
            Me.txtUser.Focus()
            Exit Sub
        End If
        If Me.txtPassword.Text.Length = 0 Then
            MsgBox(SearchTxt("frmlogon@Msgbox2"), MsgBoxStyle.Information, strPN)
            Me.btnLogin.Enabled = False
            Me.txtPassword.Focus()
            Exit Sub
        End If
        ' Placeholder text counts as no user, so it is never stored as a user name.
        If Me.txtUser.Text = SearchTxt("frmlogon@txtUser") Then
            My.Settings.User = ""
        Else
            My.Settings.User = Me.txtUser.Text
        End If
        ' Settings are always updated in memory, but only written to disk when the save box is
        ' checked.
        My.Settings.Password = Encrypt(Me.txtPassword.Text, "ENCRYPTION_KEY_PLACEHOLDER")
        My.Settings.SaveUserData = Me.chkSaveUserData.Checked
        If Me.chkSaveUserData.Checked Then
            My.Settings.Save()
        End If
        ' The form stays open when frmMain.ExecMountUnmount returns False, so the user can retry.
        If frmMain.ExecMountUnmount Then
            Me.Close()
        End If
    End Sub

    Private Sub btnFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub

    Private Sub txtUser_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUser.GotFocus
        ' Clears only the placeholder, keeping any text the user typed, and switches from
        ' placeholder colour to normal text.
        If Me.txtUser.Text = SearchTxt("frmlogon@txtUser") Then
            Me.txtUser.Text = ""
        End If
        Me.txtUser.ForeColor = Color.Black
    End Sub

    Private Sub txtPassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.GotFocus
        If Me.txtPassword.Text = SearchTxt("frmlogon@txtPassword") Then
            Me.txtPassword.Text = ""
        End If
        ' Masking starts here because the placeholder text is shown unmasked.
        Me.txtPassword.PasswordChar = "*"
        Me.txtPassword.ForeColor = Color.Black
        Me.btnLogin.Enabled = True
    End Sub

    Private Sub btnCriarConta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriarConta.Click
        Process.Start("http://www.cloudstore.example/registro.php")
    End Sub

    Private Sub linkLogin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLogin.LinkClicked
        Process.Start("http://www.cloudstore.example/reset-pwd-req.php")
    End Sub

End Class
