Namespace Dialogs
Partial Class AboutForm
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur Windows Form "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents AboutPanel As System.Windows.Forms.Panel
    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents ProductionLabel As System.Windows.Forms.Label
    Friend WithEvents SydeVexLink As System.Windows.Forms.LinkLabel
    Friend WithEvents SloganLabel As System.Windows.Forms.Label
    Friend WithEvents QuitButton As System.Windows.Forms.Button
    Friend WithEvents AboutTitleLabel As System.Windows.Forms.Label
    Friend WithEvents BackgroundPanel As SydeVex.WinControls.GradientPanel
    Friend WithEvents GradientStartColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents GradientEndColor As SydeVex.WinControls.ColorWithAlpha
    Friend WithEvents LogoBox As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.AboutPanel = New System.Windows.Forms.Panel
        Me.LogoBox = New System.Windows.Forms.PictureBox
        Me.SloganLabel = New System.Windows.Forms.Label
        Me.SydeVexLink = New System.Windows.Forms.LinkLabel
        Me.ProductionLabel = New System.Windows.Forms.Label
        Me.VersionLabel = New System.Windows.Forms.Label
        Me.QuitButton = New System.Windows.Forms.Button
        Me.AboutTitleLabel = New System.Windows.Forms.Label
        Me.BackgroundPanel = New SydeVex.WinControls.GradientPanel
        Me.GradientStartColor = New SydeVex.WinControls.ColorWithAlpha
        Me.GradientEndColor = New SydeVex.WinControls.ColorWithAlpha
        Me.AboutPanel.SuspendLayout()
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BackgroundPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.AboutPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.AboutPanel.Controls.Add(Me.LogoBox)
        Me.AboutPanel.Controls.Add(Me.SloganLabel)
        Me.AboutPanel.Controls.Add(Me.SydeVexLink)
        Me.AboutPanel.Controls.Add(Me.ProductionLabel)
        Me.AboutPanel.Controls.Add(Me.VersionLabel)
        Me.AboutPanel.Location = New System.Drawing.Point(8, 32)
        Me.AboutPanel.Name = "Panel1"
        Me.AboutPanel.Size = New System.Drawing.Size(290, 128)
        Me.AboutPanel.TabIndex = 0
        '
        'PictureBox1
        '
        Me.LogoBox.BackColor = System.Drawing.Color.Transparent
        Me.LogoBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoBox.Location = New System.Drawing.Point(216, 16)
        Me.LogoBox.Name = "PictureBox1"
        Me.LogoBox.Size = New System.Drawing.Size(64, 104)
        Me.LogoBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoBox.TabIndex = 4
        Me.LogoBox.TabStop = False
        '
        'Label2
        '
        Me.SloganLabel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SloganLabel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SloganLabel.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Bold)
        Me.SloganLabel.ForeColor = System.Drawing.Color.SteelBlue
        Me.SloganLabel.Location = New System.Drawing.Point(8, 56)
        Me.SloganLabel.Name = "Label2"
        Me.SloganLabel.Size = New System.Drawing.Size(200, 64)
        Me.SloganLabel.TabIndex = 3
        Me.SloganLabel.Text = "Avec SydeVex, tu es Aware!"
        Me.SloganLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.SydeVexLink.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SydeVexLink.LinkColor = System.Drawing.Color.CornflowerBlue
        Me.SydeVexLink.Location = New System.Drawing.Point(88, 32)
        Me.SydeVexLink.Name = "LinkLabel1"
        Me.SydeVexLink.Size = New System.Drawing.Size(88, 16)
        Me.SydeVexLink.TabIndex = 2
        Me.SydeVexLink.TabStop = True
        Me.SydeVexLink.Text = "SydeVex"
        '
        'Label1
        '
        Me.ProductionLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ProductionLabel.Location = New System.Drawing.Point(8, 32)
        Me.ProductionLabel.Name = "Label1"
        Me.ProductionLabel.Size = New System.Drawing.Size(88, 16)
        Me.ProductionLabel.TabIndex = 1
        Me.ProductionLabel.Text = "Une production"
        '
        'lblVersion
        '
        Me.VersionLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.VersionLabel.Location = New System.Drawing.Point(8, 8)
        Me.VersionLabel.Name = "lblVersion"
        Me.VersionLabel.Size = New System.Drawing.Size(272, 24)
        Me.VersionLabel.TabIndex = 0
        Me.VersionLabel.Text = "Version : "
        '
        'cmdQuitter
        '
        Me.QuitButton.BackColor = System.Drawing.Color.WhiteSmoke
        Me.QuitButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.QuitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.QuitButton.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Bold)
        Me.QuitButton.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.QuitButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.QuitButton.Location = New System.Drawing.Point(278, 8)
        Me.QuitButton.Margin = New System.Windows.Forms.Padding(0)
        Me.QuitButton.Name = "cmdQuitter"
        Me.QuitButton.Size = New System.Drawing.Size(20, 20)
        Me.QuitButton.TabIndex = 44
        Me.QuitButton.Text = "X"
        Me.QuitButton.UseVisualStyleBackColor = False
        '
        'lblAboutTitle
        '
        Me.AboutTitleLabel.BackColor = System.Drawing.Color.Transparent
        Me.AboutTitleLabel.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.AboutTitleLabel.Font = New System.Drawing.Font("Verdana", 8.0!, System.Drawing.FontStyle.Bold)
        Me.AboutTitleLabel.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.AboutTitleLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AboutTitleLabel.Location = New System.Drawing.Point(2, 1)
        Me.AboutTitleLabel.Name = "lblAboutTitle"
        Me.AboutTitleLabel.Size = New System.Drawing.Size(265, 20)
        Me.AboutTitleLabel.TabIndex = 43
        Me.AboutTitleLabel.Text = "     A propos de GaldeTix 2..."
        Me.AboutTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GradientPanel1
        '
        Me.BackgroundPanel.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundPanel.Border = False
        Me.BackgroundPanel.BorderColor = System.Drawing.Color.Transparent
        Me.BackgroundPanel.Colors.Add(Me.GradientStartColor)
        Me.BackgroundPanel.Colors.Add(Me.GradientEndColor)
        Me.BackgroundPanel.ContentPadding = New System.Windows.Forms.Padding(0)
        Me.BackgroundPanel.Controls.Add(Me.AboutTitleLabel)
        Me.BackgroundPanel.CornerRadius = 20
        Me.BackgroundPanel.Corners = SydeVex.WinControls.Corner.None
        Me.BackgroundPanel.Gradient = True
        Me.BackgroundPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.BackgroundPanel.GradientOffset = 1.0!
        Me.BackgroundPanel.GradientSize = New System.Drawing.Size(0, 0)
        Me.BackgroundPanel.GradientWrapMode = System.Drawing.Drawing2D.WrapMode.Tile
        Me.BackgroundPanel.Grayscale = False
        Me.BackgroundPanel.Image = Nothing
        Me.BackgroundPanel.ImageAlpha = 75
        Me.BackgroundPanel.ImagePadding = New System.Windows.Forms.Padding(5)
        Me.BackgroundPanel.ImagePosition = SydeVex.WinControls.ImagePosition.Center
        Me.BackgroundPanel.ImageSize = New System.Drawing.Size(48, 48)
        Me.BackgroundPanel.Location = New System.Drawing.Point(8, 8)
        Me.BackgroundPanel.Name = "GradientPanel1"
        Me.BackgroundPanel.Rounded = False
        Me.BackgroundPanel.Size = New System.Drawing.Size(288, 20)
        Me.BackgroundPanel.TabIndex = 45
        '
        'ColorWithAlpha1
        '
        Me.GradientStartColor.Alpha = 255
        Me.GradientStartColor.Color = System.Drawing.Color.LightSteelBlue
        Me.GradientStartColor.Location = New System.Drawing.Point(0, 0)
        Me.GradientStartColor.Name = "ColorWithAlpha1"
        Me.GradientStartColor.Size = New System.Drawing.Size(0, 0)
        Me.GradientStartColor.TabIndex = 0
        Me.GradientStartColor.Text = "ColorWithAlpha1"
        '
        'ColorWithAlpha2
        '
        Me.GradientEndColor.Alpha = 255
        Me.GradientEndColor.Color = System.Drawing.Color.White
        Me.GradientEndColor.Location = New System.Drawing.Point(0, 0)
        Me.GradientEndColor.Name = "ColorWithAlpha2"
        Me.GradientEndColor.Size = New System.Drawing.Size(0, 0)
        Me.GradientEndColor.TabIndex = 0
        Me.GradientEndColor.Text = "ColorWithAlpha2"
        '
        'FrmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ClientSize = New System.Drawing.Size(306, 168)
        Me.Controls.Add(Me.QuitButton)
        Me.Controls.Add(Me.AboutPanel)
        Me.Controls.Add(Me.BackgroundPanel)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.DodgerBlue
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "FrmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "A propos de GaldeTix 2"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Transparent
        Me.AboutPanel.ResumeLayout(False)
        CType(Me.LogoBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BackgroundPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
