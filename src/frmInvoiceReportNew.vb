' Declares, as designer-generated members of a partial Form, the controls of an invoice report
' window, plus a few private fields for report state. The controls include an explorer bar, two
' split containers, a start/end date picker pair with a search button, a background worker, a web
' browser, and a tab control with six tab pages alongside six UltraGrids. Dispose releases the
' designer's component container before handing off to the base form.
Imports Infragistics.Documents.Excel
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinGrid.ExcelExport
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvoiceReportNew
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees the base Form's Dispose runs even if disposing the
        ' component container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), not on
            ' the finalizer path, and the container can be Nothing when the designer created no
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these WithEvents lets methods attach to the controls' events through Handles
    ''' clauses, and reassigning a field rewires those handlers to the new instance.
    ''' </summary>
    Friend WithEvents UltraExplorerBar1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSearch As Infragistics.Win.Misc.UltraButton
    Friend WithEvents dtpEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblToDate As System.Windows.Forms.Label
    Friend WithEvents lblFromDate As System.Windows.Forms.Label
    Friend WithEvents bgWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tpPipeDelivery As System.Windows.Forms.TabPage
    Friend WithEvents tpProductionPiles As System.Windows.Forms.TabPage
    Friend WithEvents tpDolly As System.Windows.Forms.TabPage
    Friend WithEvents tpPreDrill As System.Windows.Forms.TabPage
    Friend WithEvents tpTrimming As System.Windows.Forms.TabPage
    Friend WithEvents tpDataSheet As System.Windows.Forms.TabPage
    Friend WithEvents dgPipeDelivery As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgProductionPiles As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgDolly As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgPreDrill As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgTrimming As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents dgDataSheet As Infragistics.Win.UltraWinGrid.UltraGrid

#Region "Global variales"
    ''' <summary>
    ''' Holds an Infragistics Excel Workbook object, which stays Nothing until assigned.
    ''' </summary>
    Private m_dataWorkbook As Infragistics.Documents.Excel.Workbook
    Private m_WatingStatus As frmWatingStatus

    Private m_startDate As DateTime
    Private m_endDate As DateTime


    Private m_dtProduction As System.Data.DataTable

    Private m_intRequiredDrillOutCellIndex As Integer

#End Region


End Class
