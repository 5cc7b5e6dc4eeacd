<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageBox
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMessageBox))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblTituloErro = New System.Windows.Forms.Label
        Me.txtErro = New System.Windows.Forms.TextBox
        Me.llbErro = New System.Windows.Forms.LinkLabel
        Me.btnOk = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(67, 65)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblTituloErro
        '
        Me.lblTituloErro.AutoSize = True
        Me.lblTituloErro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloErro.Location = New System.Drawing.Point(92, 15)
        Me.lblTituloErro.Name = "lblTituloErro"
        Me.lblTituloErro.Size = New System.Drawing.Size(84, 13)
        Me.lblTituloErro.TabIndex = 1
        Me.lblTituloErro.Text = "Titulo do Erro"
        '
        'txtErro
        '
        Me.txtErro.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtErro.Location = New System.Drawing.Point(95, 31)
        Me.txtErro.Multiline = True
        Me.txtErro.Name = "txtErro"
        Me.txtErro.ReadOnly = True
        Me.txtErro.Size = New System.Drawing.Size(364, 98)
        Me.txtErro.TabIndex = 2
        '
        'llbErro
        '
        Me.llbErro.AutoSize = True
        Me.llbErro.Location = New System.Drawing.Point(92, 132)
        Me.llbErro.Name = "llbErro"
        Me.llbErro.Size = New System.Drawing.Size(279, 13)
        Me.llbErro.TabIndex = 3
        Me.llbErro.TabStop = True
        Me.llbErro.Text = "Para instruções de como resolver o problema, clique aqui."
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(384, 150)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 29)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'frmMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(478, 187)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.llbErro)
        Me.Controls.Add(Me.txtErro)
        Me.Controls.Add(Me.lblTituloErro)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMessageBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMessageBox"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTituloErro As System.Windows.Forms.Label
    Friend WithEvents txtErro As System.Windows.Forms.TextBox
    Friend WithEvents llbErro As System.Windows.Forms.LinkLabel
    Friend WithEvents btnOk As System.Windows.Forms.Button
End Class
