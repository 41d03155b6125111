<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCopy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCopy))
        Me.lblCopying = New System.Windows.Forms.Label()
        Me.lblCurrentFile = New System.Windows.Forms.Label()
        Me.XPBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.tmrStart = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lstErrors = New System.Windows.Forms.ListBox()
        Me.XPBar0 = New System.Windows.Forms.ProgressBar()
        Me.visualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        Me.XPBarLoop = New System.Windows.Forms.ProgressBar()
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCopying
        '
        Me.lblCopying.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopying.Location = New System.Drawing.Point(12, 9)
        Me.lblCopying.Name = "lblCopying"
        Me.lblCopying.Size = New System.Drawing.Size(625, 18)
        Me.lblCopying.TabIndex = 0
        Me.lblCopying.Text = "Copying..."
        Me.lblCopying.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCurrentFile
        '
        Me.lblCurrentFile.Location = New System.Drawing.Point(12, 27)
        Me.lblCurrentFile.Name = "lblCurrentFile"
        Me.lblCurrentFile.Size = New System.Drawing.Size(621, 24)
        Me.lblCurrentFile.TabIndex = 1
        Me.lblCurrentFile.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'XPBar1
        '
        Me.XPBar1.Location = New System.Drawing.Point(12, 92)
        Me.XPBar1.Name = "XPBar1"
        Me.XPBar1.Size = New System.Drawing.Size(482, 10)
        Me.XPBar1.TabIndex = 2
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(502, 60)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(135, 43)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'tmrStart
        '
        Me.tmrStart.Enabled = True
        Me.tmrStart.Interval = 1000
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 108)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Details"
        '
        'lstErrors
        '
        Me.lstErrors.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstErrors.FormattingEnabled = True
        Me.lstErrors.HorizontalScrollbar = True
        Me.lstErrors.ItemHeight = 12
        Me.lstErrors.Location = New System.Drawing.Point(12, 134)
        Me.lstErrors.Name = "lstErrors"
        Me.lstErrors.ScrollAlwaysVisible = True
        Me.lstErrors.Size = New System.Drawing.Size(625, 184)
        Me.lstErrors.TabIndex = 5
        '
        'XPBar0
        '
        Me.XPBar0.Location = New System.Drawing.Point(12, 76)
        Me.XPBar0.Name = "XPBar0"
        Me.XPBar0.Size = New System.Drawing.Size(482, 10)
        Me.XPBar0.TabIndex = 6
        '
        'visualStyler1
        '
        Me.visualStyler1.HostForm = Me
        Me.visualStyler1.License = CType(resources.GetObject("visualStyler1.License"), SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.visualStyler1.LoadVisualStyle(Nothing, "OSX10.vssf")
        '
        'XPBarLoop
        '
        Me.XPBarLoop.Location = New System.Drawing.Point(12, 60)
        Me.XPBarLoop.Name = "XPBarLoop"
        Me.XPBarLoop.Size = New System.Drawing.Size(482, 10)
        Me.XPBarLoop.TabIndex = 7
        '
        'tmrTimer
        '
        Me.tmrTimer.Interval = 1000
        '
        'FrmCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 123)
        Me.ControlBox = False
        Me.Controls.Add(Me.XPBarLoop)
        Me.Controls.Add(Me.XPBar0)
        Me.Controls.Add(Me.lstErrors)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.XPBar1)
        Me.Controls.Add(Me.lblCurrentFile)
        Me.Controls.Add(Me.lblCopying)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmCopy"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Copy"
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCopying As System.Windows.Forms.Label
    Friend WithEvents lblCurrentFile As System.Windows.Forms.Label
    Friend WithEvents XPBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents tmrStart As System.Windows.Forms.Timer
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lstErrors As System.Windows.Forms.ListBox
    Friend WithEvents XPBar0 As System.Windows.Forms.ProgressBar
    Friend WithEvents visualStyler1 As SkinSoft.VisualStyler.VisualStyler
    Friend WithEvents XPBarLoop As System.Windows.Forms.ProgressBar
    Private WithEvents tmrTimer As System.Windows.Forms.Timer
End Class
