' Partial Windows Forms window whose constructor builds its controls and whose Dispose releases
' them. It also declares status-bar items, list-view columns, timers, background workers, menu
' items and several Boolean flags that the form's code uses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmStart
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        ' The base Form is constructed first, so InitializeComponent adds controls to an already
        ' initialized window.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so the component container
            ' is left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally means the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

#Region "Declarations:"

    ''' <summary>
    ''' These flags are plain fields initialized here, not designer-created controls.
    ''' </summary>
    Private mSkipCBOipodupdate As Boolean = False
    Private bFinishedFirstiPodSearch As Boolean = False
    Private miTunesInstalledMSG As Boolean = False
    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents sBarStatus2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarSongs2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarSelected2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sBarProgress2 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents olvEmpty As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvTag As BrightIdeasSoftware.OLVColumn
    Friend WithEvents olvGetXTN As BrightIdeasSoftware.OLVColumn
    Friend WithEvents tmrListenForDevices As System.Windows.Forms.Timer
    Friend WithEvents BGfindDevices As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuFrench2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCheckForUpdates As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrCheckNewVersion As System.Windows.Forms.Timer
    Friend WithEvents tmrIsCheckedItems As System.Windows.Forms.Timer
    Friend WithEvents backgroundWorkerMultiSelect As System.ComponentModel.BackgroundWorker
    Friend WithEvents olvSongs As BrightIdeasSoftware.FastDataListView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkCreateM3U As System.Windows.Forms.CheckBox
    Friend WithEvents tmrAdvert As System.Windows.Forms.Timer
    ''' <summary>
    ''' Unlike the flags above, this one starts as True.
    ''' </summary>
    Private bDoAdvert As Boolean = True

#End Region

End Class
