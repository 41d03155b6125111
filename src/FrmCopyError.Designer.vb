<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopyError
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopyError))
        Me.lblCopying = New System.Windows.Forms.Label()
        Me.XPNoAll = New System.Windows.Forms.Button()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.txtRename = New System.Windows.Forms.TextBox()
        Me.XPYes = New System.Windows.Forms.Button()
        Me.XPYesAll = New System.Windows.Forms.Button()
        Me.XPNo = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.visualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCopying
        '
        Me.lblCopying.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopying.Location = New System.Drawing.Point(84, 12)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Size = New System.Drawing.Size(428, 47)
        Me.lblCopying.TabIndex = 0
        Me.lblCopying.Text = "A file already exists with this name in the destination. Would you like to overwr" & _
            "ite it?"
        '
        'XPNoAll
        '
        Me.XPNoAll.Location = New System.Drawing.Point(388, 122)
        Me.XPNoAll.Name = "XPNoAll"
        Me.XPNoAll.Size = New System.Drawing.Size(120, 29)
        Me.XPNoAll.TabIndex = 3
        Me.XPNoAll.Text = "No to all"
        Me.XPNoAll.UseVisualStyleBackColor = True
        '
        'tmrStart
        '
        Me.tmrStart.Enabled = True
        Me.tmrStart.Interval = 1000
        '
        'txtRename
        '
        Me.txtRename.Location = New System.Drawing.Point(12, 76)
        Me.txtRename.Name = "txtRename"
        Me.txtRename.Size = New System.Drawing.Size(496, 21)
        Me.txtRename.TabIndex = 5
        '
        'XPYes
        '
        Me.XPYes.Location = New System.Drawing.Point(12, 122)
        Me.XPYes.Name = "XPYes"
        Me.XPYes.Size = New System.Drawing.Size(120, 29)
        Me.XPYes.TabIndex = 6
        Me.XPYes.Text = "Yes"
        Me.XPYes.UseVisualStyleBackColor = True
        '
        'XPYesAll
        '
        Me.XPYesAll.Location = New System.Drawing.Point(138, 122)
        Me.XPYesAll.Name = "XPYesAll"
        Me.XPYesAll.Size = New System.Drawing.Size(120, 29)
        Me.XPYesAll.TabIndex = 7
        Me.XPYesAll.Text = "Yes to all"
        Me.XPYesAll.UseVisualStyleBackColor = True
        '
        'XPNo
        '
        Me.XPNo.Location = New System.Drawing.Point(264, 122)
        Me.XPNo.Name = "XPNo"
        Me.XPNo.Size = New System.Drawing.Size(120, 29)
        Me.XPNo.TabIndex = 8
        Me.XPNo.Text = "No"
        Me.XPNo.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources._error
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'visualStyler1
        '
        Me.visualStyler1.HostForm = Me
        Me.visualStyler1.License = CType(resources.GetObject("visualStyler1.License"), SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.visualStyler1.LoadVisualStyle(Nothing, "")
        '
        'FrmCopyError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(517, 157)
        Me.ControlBox = False
        Me.Controls.Add(Me.XPNo)
        Me.Controls.Add(Me.XPYesAll)
        Me.Controls.Add(Me.XPYes)
        Me.Controls.Add(Me.txtRename)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.XPNoAll)
        Me.Controls.Add(Me.lblCopying)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCopyError"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Copy Error"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    Friend WithEvents XPNoAll As System.Windows.Forms.Button
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtRename As System.Windows.Forms.TextBox
    Friend WithEvents XPYes As System.Windows.Forms.Button
    Friend WithEvents XPYesAll As System.Windows.Forms.Button
    Friend WithEvents XPNo As System.Windows.Forms.Button
    Friend WithEvents visualStyler1 As SkinSoft.VisualStyler.VisualStyler
End Class
