<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoiPod
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNoiPod))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdRetry = New System.Windows.Forms.Button()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.lblHelp = New System.Windows.Forms.LinkLabel()
        Me.visualStyler1 = New SkinSoft.VisualStyler.VisualStyler(Me.components)
        CType(Me.visualStyler1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(239, 121)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(144, 36)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "No redetectar"
        Me.cmdCancel.UseVisualStyleBackColor = true
        '
        'cmdRetry
        '
        Me.cmdRetry.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdRetry.Location = New System.Drawing.Point(88, 121)
        Me.cmdRetry.Name = "cmdRetry"
        Me.cmdRetry.Size = New System.Drawing.Size(145, 36)
        Me.cmdRetry.TabIndex = 0
        Me.cmdRetry.Text = "Redetectar"
        Me.cmdRetry.UseVisualStyleBackColor = true
        '
        'lblInfo1
        '
        Me.lblInfo1.Location = New System.Drawing.Point(9, 6)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(374, 32)
        Me.lblInfo1.TabIndex = 2
        Me.lblInfo1.Text = "No se ha detectado ningún iPod conectado."
        '
        'lblInfo2
        '
        Me.lblInfo2.Location = New System.Drawing.Point(9, 38)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(374, 49)
        Me.lblInfo2.TabIndex = 3
        Me.lblInfo2.Text = "Para corregir este problema, debe asegurarse de que su iPod está conectado a su o" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"rdenador. En el caso de que su iPod haya sido conectado antes de ejecutar iDump, o "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"si su iPod no ha sido detectado con anterioridad, pulse el botón 'Redetectar' ante" &Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"s de iniciar iDump."
        '
        'lblHelp
        '
        Me.lblHelp.AutoSize = true
        Me.lblHelp.Location = New System.Drawing.Point(12, 144)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(32, 13)
        Me.lblHelp.TabIndex = 4
        Me.lblHelp.TabStop = true
        Me.lblHelp.Text = "Ayuda"
        '
        'visualStyler1
        '
        Me.visualStyler1.HostForm = Me
        Me.visualStyler1.License = CType(resources.GetObject("visualStyler1.License"),SkinSoft.VisualStyler.Licensing.VisualStylerLicense)
        Me.visualStyler1.LoadVisualStyle(Nothing, "None.vssf")
        '
        'frmNoiPod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(396, 169)
        Me.ControlBox = false
        Me.Controls.Add(Me.lblHelp)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.cmdRetry)
        Me.Controls.Add(Me.cmdCancel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "frmNoiPod"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ha habido un error"
        Me.TopMost = true
        CType(Me.visualStyler1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdRetry As System.Windows.Forms.Button
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo2 As System.Windows.Forms.Label
    Friend WithEvents lblHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents visualStyler1 As SkinSoft.VisualStyler.VisualStyler
End Class
