' Declares the controls of a Windows Forms window and the state it keeps between events. The
' controls are text boxes for kWh, BTUH, dollar and percent totals, inputs for cooling degrees and
' inflation, and menu items for saving, loading, printing, editing the schedule and help. It also
' has separate charts for cooling and heating. The fields at the end hold the current project,
' cooling and heating percentage arrays and three DataTables for the lifetime of the form
' instance.
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPivEnergyModelingTool
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so that handlers in this class can attach to their events with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents txtTotalPercent As System.Windows.Forms.TextBox
    Friend WithEvents txtInflationValue As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalDollars As System.Windows.Forms.TextBox
    Friend WithEvents txtPdCoolingDegrees As System.Windows.Forms.TextBox
    Friend WithEvents txtTotalKwh As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents txtChillerDollars As System.Windows.Forms.TextBox
    Friend WithEvents txtChwDollars As System.Windows.Forms.TextBox
    Friend WithEvents txtCondenserDollars As System.Windows.Forms.TextBox
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditScheduleCustomerInformation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtTotalBtuh As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    ''' <summary>
    ''' Chart comes from the DataVisualization.Charting namespace imported at the top, and cooling
    ''' and heating each get their own chart.
    ''' </summary>
    Friend WithEvents chtCooling As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents chtHeating As System.Windows.Forms.DataVisualization.Charting.Chart

#Region "Form Level Variables"

    'This will be a variable that contains all of the important customer and project information.
    Private _CurrentProject As DalvirixProject

    'This will hold an Array of Decimal Values representing the average hours that the outside air temperature is recorded in each Bin Range.
    Private _PercentsCooling() As Decimal
    ''' <summary>
    ''' This is the heating counterpart of the cooling array above, so each mode keeps its own
    ''' per-bin values.
    ''' </summary>
    Private _PercentsHeating() As Decimal

    ''' <summary>
    ''' These tables are private instance fields, so any data they hold lasts only as long as this
    ''' form instance.
    ''' </summary>
    Private _dtWeatherData As System.Data.DataTable
    Private _dtCalculations As System.Data.DataTable
    Private _dtCoolingBins As System.Data.DataTable

#End Region
End Class
