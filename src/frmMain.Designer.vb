<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.CallbackFileSystem = New CallbackFS.CallbackFileSystem()
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ConfiguracoesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsigaMaisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SobreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CallbackFileSystem
        '
        Me.CallbackFileSystem.CallAllOpenCloseCallbacks = False
        Me.CallbackFileSystem.OnCanFileBeDeleted = Nothing
        Me.CallbackFileSystem.OnCloseEnumeration = Nothing
        Me.CallbackFileSystem.OnCloseFile = Nothing
        Me.CallbackFileSystem.OnCloseVolume = Nothing
        Me.CallbackFileSystem.OnCreateFile = Nothing
        Me.CallbackFileSystem.OnDeleteFile = Nothing
        Me.CallbackFileSystem.OnEnumerateDirectory = Nothing
        Me.CallbackFileSystem.OnEnumerateNamedStreams = Nothing
        Me.CallbackFileSystem.OnGetFileInfo = Nothing
        Me.CallbackFileSystem.OnGetFileSecurity = Nothing
        Me.CallbackFileSystem.OnGetVolumeId = Nothing
        Me.CallbackFileSystem.OnGetVolumeLabel = Nothing
        Me.CallbackFileSystem.OnGetVolumeSize = Nothing
        Me.CallbackFileSystem.OnIsDirectoryEmpty = Nothing
        Me.CallbackFileSystem.OnMount = Nothing
        Me.CallbackFileSystem.OnOpenFile = Nothing
        Me.CallbackFileSystem.OnOpenVolume = Nothing
        Me.CallbackFileSystem.OnReadFile = Nothing
        Me.CallbackFileSystem.OnRenameOrMoveFile = Nothing
        Me.CallbackFileSystem.OnSetAllocationSize = Nothing
        Me.CallbackFileSystem.OnSetEndOfFile = Nothing
        Me.CallbackFileSystem.OnSetFileAttributes = Nothing
        Me.CallbackFileSystem.OnSetFileSecurity = Nothing
        Me.CallbackFileSystem.OnSetVolumeLabel = Nothing
        Me.CallbackFileSystem.OnUnmount = Nothing
        Me.CallbackFileSystem.OnWriteFile = Nothing
        Me.CallbackFileSystem.ProcessRestrictionsEnabled = False
        Me.CallbackFileSystem.SerializeCallbacks = False
        Me.CallbackFileSystem.StorageCharacteristics = 16
        Me.CallbackFileSystem.StorageType = CallbackFS.CbFsStorageType.stDisk
        Me.CallbackFileSystem.Tag = Nothing
        Me.CallbackFileSystem.ThreadPoolSize = 65535UI
        Me.CallbackFileSystem.UseSystemCache = False
        '
        'NotifyIcon
        '
        Me.NotifyIcon.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon.ContextMenuStrip = Me.ContextMenuStrip
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "NotifyIcon"
        Me.NotifyIcon.Visible = True
        '
        'ContextMenuStrip
        '
        Me.ContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StartToolStripMenuItem, Me.ToolStripSeparator1, Me.ConfiguracoesToolStripMenuItem, Me.AjudaToolStripMenuItem, Me.ConsigaMaisToolStripMenuItem, Me.ToolStripSeparator2, Me.SobreToolStripMenuItem, Me.EndToolStripMenuItem})
        Me.ContextMenuStrip.Name = "ContextMenuStrip"
        Me.ContextMenuStrip.Size = New System.Drawing.Size(190, 170)
        '
        'StartToolStripMenuItem
        '
        Me.StartToolStripMenuItem.Enabled = False
        Me.StartToolStripMenuItem.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartToolStripMenuItem.Image = CType(resources.GetObject("StartToolStripMenuItem.Image"), System.Drawing.Image)
        Me.StartToolStripMenuItem.Name = "StartToolStripMenuItem"
        Me.StartToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.StartToolStripMenuItem.Text = "Login"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'ConfiguracoesToolStripMenuItem
        '
        Me.ConfiguracoesToolStripMenuItem.Image = CType(resources.GetObject("ConfiguracoesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConfiguracoesToolStripMenuItem.Name = "ConfiguracoesToolStripMenuItem"
        Me.ConfiguracoesToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConfiguracoesToolStripMenuItem.Text = "Configurações"
        '
        'AjudaToolStripMenuItem
        '
        Me.AjudaToolStripMenuItem.Image = CType(resources.GetObject("AjudaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AjudaToolStripMenuItem.Name = "AjudaToolStripMenuItem"
        Me.AjudaToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.AjudaToolStripMenuItem.Text = "Central de Ajuda"
        '
        'ConsigaMaisToolStripMenuItem
        '
        Me.ConsigaMaisToolStripMenuItem.Image = CType(resources.GetObject("ConsigaMaisToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConsigaMaisToolStripMenuItem.Name = "ConsigaMaisToolStripMenuItem"
        Me.ConsigaMaisToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ConsigaMaisToolStripMenuItem.Text = "Consiga muito mais..."
        Me.ConsigaMaisToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'SobreToolStripMenuItem
        '
        Me.SobreToolStripMenuItem.Image = CType(resources.GetObject("SobreToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SobreToolStripMenuItem.Name = "SobreToolStripMenuItem"
        Me.SobreToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SobreToolStripMenuItem.Text = "Sobre"
        '
        'EndToolStripMenuItem
        '
        Me.EndToolStripMenuItem.Image = CType(resources.GetObject("EndToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EndToolStripMenuItem.Name = "EndToolStripMenuItem"
        Me.EndToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.EndToolStripMenuItem.Text = "Sair"
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(121, 35)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(121, 35)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.Opacity = 0.8R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SylaVo Beta"
        Me.ContextMenuStrip.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CallbackFileSystem As CallbackFS.CallbackFileSystem
    Friend WithEvents NotifyIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents StartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConfiguracoesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SobreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EndToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundWorker As System.ComponentModel.BackgroundWorker

    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AjudaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConsigaMaisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
