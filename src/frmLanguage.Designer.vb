<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanguage))
        Me.cmdSpanish = New System.Windows.Forms.Button()
        Me.cmdGerman = New System.Windows.Forms.Button()
        Me.cmdEng = New System.Windows.Forms.Button()
        Me.visualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        Me.cmdFrench = New System.Windows.Forms.Button()
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSpanish
        '
        Me.cmdSpanish.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpanish.Image = My.Resources.Resources.Flag_spain
        Me.cmdSpanish.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSpanish.Location = New System.Drawing.Point(14, 82)
        Me.cmdSpanish.Name = "cmdSpanish"
        Me.cmdSpanish.Size = New System.Drawing.Size(157, 29)
        Me.cmdSpanish.TabIndex = 2
        Me.cmdSpanish.Text = "   &Spanish"
        Me.cmdSpanish.UseVisualStyleBackColor = True
        '
        'cmdGerman
        '
        Me.cmdGerman.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGerman.Image = My.Resources.Resources.flag_de
        Me.cmdGerman.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGerman.Location = New System.Drawing.Point(14, 47)
        Me.cmdGerman.Name = "cmdGerman"
        Me.cmdGerman.Size = New System.Drawing.Size(157, 29)
        Me.cmdGerman.TabIndex = 1
        Me.cmdGerman.Text = "    &German"
        Me.cmdGerman.UseVisualStyleBackColor = True
        '
        'cmdEng
        '
        Me.cmdEng.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEng.Image = My.Resources.Resources.flag__gb
        Me.cmdEng.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdEng.Location = New System.Drawing.Point(14, 12)
        Me.cmdEng.Name = "cmdEng"
        Me.cmdEng.Size = New System.Drawing.Size(157, 29)
        Me.cmdEng.TabIndex = 0
        Me.cmdEng.Text = "    &English"
        Me.cmdEng.UseVisualStyleBackColor = True
        '
        'visualStyler1
        '
        Me.visualStyler1.HostForm = Me
        Me.visualStyler1.License = CType(resources.GetObject("visualStyler1.License"), SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.visualStyler1.LoadVisualStyle(Nothing, "iDump new.vssf")
        '
        'cmdFrench
        '
        Me.cmdFrench.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFrench.Image = My.Resources.Resources.flag__fre
        Me.cmdFrench.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdFrench.Location = New System.Drawing.Point(14, 117)
        Me.cmdFrench.Name = "cmdFrench"
        Me.cmdFrench.Size = New System.Drawing.Size(157, 29)
        Me.cmdFrench.TabIndex = 3
        Me.cmdFrench.Text = "    &French"
        Me.cmdFrench.UseVisualStyleBackColor = True
        '
        'frmLanguage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(188, 158)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdFrench)
        Me.Controls.Add(Me.cmdSpanish)
        Me.Controls.Add(Me.cmdGerman)
        Me.Controls.Add(Me.cmdEng)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Language"
        CType(Me.visualStyler1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdEng As System.Windows.Forms.Button
    Friend WithEvents cmdGerman As System.Windows.Forms.Button
    Friend WithEvents cmdSpanish As System.Windows.Forms.Button
    Friend WithEvents visualStyler1 As SkinSoft.VisualStyler.VisualStyler
    Friend WithEvents cmdFrench As System.Windows.Forms.Button
End Class
