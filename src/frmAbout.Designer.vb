<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblinfo2 = New System.Windows.Forms.Label()
        Me.lblinfo5 = New System.Windows.Forms.Label()
        Me.visualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.picPictureBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdUpgradeToPro = New System.Windows.Forms.Button()
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(251, 294)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(135, 29)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblinfo2
        '
        Me.lblinfo2.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo2.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblinfo2.Location = New System.Drawing.Point(12, 128)
        Me.lblinfo2.Name = "lblinfo2"
        Me.lblinfo2.Size = New System.Drawing.Size(377, 18)
        Me.lblinfo2.TabIndex = 13
        Me.lblinfo2.Text = "Version:"
        Me.lblinfo2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblinfo5
        '
        Me.lblinfo5.BackColor = System.Drawing.Color.Transparent
        Me.lblinfo5.Location = New System.Drawing.Point(9, 146)
        Me.lblinfo5.Name = "lblinfo5"
        Me.lblinfo5.Size = New System.Drawing.Size(380, 103)
        Me.lblinfo5.TabIndex = 11
        Me.lblinfo5.Text = resources.GetString("lblinfo5.Text")
        Me.lblinfo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'visualStyler1
        '
        Me.visualStyler1.HostForm = Me
        Me.visualStyler1.License = CType(resources.GetObject("visualStyler1.License"), SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.visualStyler1.LoadVisualStyle(Nothing, "iDumpClassicicebergclassictrial.vssf")
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.SteelBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(74, 261)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(253, 13)
        Me.LinkLabel1.TabIndex = 14
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.backup-tool.example"
        '
        'picPictureBox
        '
        Me.picPictureBox.Image = CType(resources.GetObject("picPictureBox.Image"), System.Drawing.Image)
        Me.picPictureBox.Location = New System.Drawing.Point(12, 12)
        Me.picPictureBox.Name = "picPictureBox"
        Me.picPictureBox.Size = New System.Drawing.Size(185, 102)
        Me.picPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPictureBox.TabIndex = 15
        Me.picPictureBox.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(185, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(185, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'cmdUpgradeToPro
        '
        Me.cmdUpgradeToPro.Location = New System.Drawing.Point(15, 294)
        Me.cmdUpgradeToPro.Name = "cmdUpgradeToPro"
        Me.cmdUpgradeToPro.Size = New System.Drawing.Size(135, 29)
        Me.cmdUpgradeToPro.TabIndex = 17
        Me.cmdUpgradeToPro.Text = "Upgrade To Pro"
        Me.cmdUpgradeToPro.UseVisualStyleBackColor = True
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(398, 335)
        Me.Controls.Add(Me.cmdUpgradeToPro)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.picPictureBox)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblinfo2)
        Me.Controls.Add(Me.lblinfo5)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Info"
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblinfo2 As System.Windows.Forms.Label
    Friend WithEvents lblinfo5 As System.Windows.Forms.Label
    Friend WithEvents visualStyler1 As SkinSoft.VisualStyler.VisualStyler
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Private WithEvents picPictureBox As System.Windows.Forms.PictureBox
    Private WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdUpgradeToPro As System.Windows.Forms.Button
End Class
