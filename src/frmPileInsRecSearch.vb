' Declares the controls and private state of a Windows Forms search screen that is built on
' Infragistics grid, button and explorer-bar components. The screen offers a date range, combo-box
' filters and a multi-select checked list. Results go to an UltraGrid alongside a total-record
' label and a summary ListView. A BackgroundWorker and a FolderBrowserDialog sit beside them for
' work done off the UI thread. Because every control is declared WithEvents, event handlers in the
' rest of the partial class can attach to it with Handles clauses.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports Infragistics.Win.UltraWinExplorerBar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPileInsRecSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form still releases its window handle and child
        ' controls even if disposing the container throws.
        Try
            ' Components are disposed only on an explicit Dispose call, because during
            ' finalization they may already be collected; the container stays Nothing when the
            ' designer added no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gridView As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents cboPileDiameter As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblTotalRecord As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents folderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so controls may be touched only from ProgressChanged or
    ''' RunWorkerCompleted.
    ''' </summary>
    Friend WithEvents bgWorkerExportBatchPDF As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnSelectAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents UltraCalcManager1 As Infragistics.Win.UltraWinCalcManager.UltraCalcManager
    Friend WithEvents btnMinSelectedPiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExpandSelectedPiles As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnExpandAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnMinimizeAll As Infragistics.Win.Misc.UltraButton
    Friend WithEvents cboDrivenType As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the ComboBox filters, this list lets several areas be checked at once.
    ''' </summary>
    Friend WithEvents cboPileArea As System.Windows.Forms.CheckedListBox
    Friend WithEvents lvAreaSummary As System.Windows.Forms.ListView
    Friend WithEvents btnShowTotal As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkIndicatorPile As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkIpilerHammerDrop As System.Windows.Forms.CheckBox

#Region "Private Variables"
    Private formParent As Form
    Private frm As Form
    ''' <summary>
    ''' When Fill is called on a closed connection, the adapter opens the connection and closes it
    ''' again itself.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter

    Private m_WatingStatus As frmWatingStatus

#End Region

End Class
