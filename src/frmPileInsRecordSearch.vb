' Declares the designer-built controls of a search form and releases them on disposal. The
' controls include filter inputs (combo boxes, a checked list, date pickers, check boxes), an
' UltraGrid with expand, collapse and select buttons, a summary ListView, a folder dialog and a
' background worker. The class also holds references to two forms, a status form, a SqlDataAdapter
' and a DataTable.
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinExplorerBar
Imports Microsoft.SqlServer.Management.Smo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPileInsRecordSearch
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing if no container-owned components were created.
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
    Friend WithEvents lblPileDiameterTitle As System.Windows.Forms.Label
    Friend WithEvents lblTotalRecord As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkDate As System.Windows.Forms.CheckBox
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents folderBrowserDlg As System.Windows.Forms.FolderBrowserDialog
    ''' <summary>
    ''' WithEvents lets methods in this partial class handle the worker's events through Handles
    ''' clauses.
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
    ''' Unlike the ComboBox filters, a CheckedListBox lets several entries be checked at once.
    ''' </summary>
    Friend WithEvents cboPileArea As System.Windows.Forms.CheckedListBox
    Friend WithEvents lvAreaSummary As System.Windows.Forms.ListView
    Friend WithEvents btnShowTotal As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkIndicatorPile As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkIpilerHammerDrop As System.Windows.Forms.CheckBox

    Private m_frmParent As Form
    Private m_frm As Form
    Private m_WatingStatus As frmWatingStatus


    ''' <summary>
    ''' The adapter and the table below are fields rather than locals, so they outlive any single
    ''' method call on the form.
    ''' </summary>
    Private m_daAdapter As SqlDataAdapter
    Private m_dtSource As DataTable

End Class
