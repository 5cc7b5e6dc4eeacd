<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogon
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogon))
        Me.btnLogin = New System.Windows.Forms.Button
        Me.txtUser = New System.Windows.Forms.TextBox
        Me.chkSaveUserData = New System.Windows.Forms.CheckBox
        Me.linkLogin = New System.Windows.Forms.LinkLabel
        Me.lblNaoUsuario = New System.Windows.Forms.Label
        Me.btnCriarConta = New System.Windows.Forms.Button
        Me.btnFechar = New System.Windows.Forms.Button
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btnLogin
        '
        Me.btnLogin.Enabled = False
        Me.btnLogin.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnLogin.Location = New System.Drawing.Point(119, 125)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(84, 26)
        Me.btnLogin.TabIndex = 3
        Me.btnLogin.Text = "Login"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUser.ForeColor = System.Drawing.Color.Silver
        Me.txtUser.Location = New System.Drawing.Point(12, 11)
        Me.txtUser.MaxLength = 100
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(282, 27)
        Me.txtUser.TabIndex = 0
        Me.txtUser.Text = "Usuário"
        '
        'chkSaveUserData
        '
        Me.chkSaveUserData.AutoSize = True
        Me.chkSaveUserData.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveUserData.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkSaveUserData.Location = New System.Drawing.Point(11, 102)
        Me.chkSaveUserData.Name = "chkSaveUserData"
        Me.chkSaveUserData.Size = New System.Drawing.Size(176, 17)
        Me.chkSaveUserData.TabIndex = 2
        Me.chkSaveUserData.Text = "Guardar meus dados de acesso"
        Me.chkSaveUserData.UseVisualStyleBackColor = True
        '
        'linkLogin
        '
        Me.linkLogin.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkLogin.Location = New System.Drawing.Point(119, 53)
        Me.linkLogin.Name = "linkLogin"
        Me.linkLogin.Size = New System.Drawing.Size(175, 13)
        Me.linkLogin.TabIndex = 0
        Me.linkLogin.TabStop = True
        Me.linkLogin.Text = "Problema para fazer Login?"
        Me.linkLogin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNaoUsuario
        '
        Me.lblNaoUsuario.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNaoUsuario.ForeColor = System.Drawing.Color.DimGray
        Me.lblNaoUsuario.Location = New System.Drawing.Point(13, 168)
        Me.lblNaoUsuario.Name = "lblNaoUsuario"
        Me.lblNaoUsuario.Size = New System.Drawing.Size(280, 16)
        Me.lblNaoUsuario.TabIndex = 7
        Me.lblNaoUsuario.Text = "Ainda não tem usuário e senha?"
        Me.lblNaoUsuario.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnCriarConta
        '
        Me.btnCriarConta.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCriarConta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnCriarConta.Location = New System.Drawing.Point(24, 187)
        Me.btnCriarConta.Name = "btnCriarConta"
        Me.btnCriarConta.Size = New System.Drawing.Size(259, 31)
        Me.btnCriarConta.TabIndex = 5
        Me.btnCriarConta.Text = "Criar uma nova conta"
        Me.btnCriarConta.UseVisualStyleBackColor = True
        '
        'btnFechar
        '
        Me.btnFechar.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFechar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnFechar.Location = New System.Drawing.Point(209, 125)
        Me.btnFechar.Name = "btnFechar"
        Me.btnFechar.Size = New System.Drawing.Size(84, 25)
        Me.btnFechar.TabIndex = 4
        Me.btnFechar.Text = "&Fechar"
        Me.btnFechar.UseVisualStyleBackColor = True
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.ForeColor = System.Drawing.Color.Silver
        Me.txtPassword.Location = New System.Drawing.Point(13, 69)
        Me.txtPassword.MaxLength = 50
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(281, 27)
        Me.txtPassword.TabIndex = 1
        Me.txtPassword.Text = "Senha"
        '
        'frmLogon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(306, 227)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.btnFechar)
        Me.Controls.Add(Me.btnCriarConta)
        Me.Controls.Add(Me.lblNaoUsuario)
        Me.Controls.Add(Me.linkLogin)
        Me.Controls.Add(Me.chkSaveUserData)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.btnLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogon"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SylaVo Login"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLogin As System.Windows.Forms.Button
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents chkSaveUserData As System.Windows.Forms.CheckBox
    Friend WithEvents linkLogin As System.Windows.Forms.LinkLabel
    Friend WithEvents lblNaoUsuario As System.Windows.Forms.Label
    Friend WithEvents btnCriarConta As System.Windows.Forms.Button
    Friend WithEvents btnFechar As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
End Class
