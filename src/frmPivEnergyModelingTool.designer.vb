Partial Class frmPivEnergyModelingTool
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("ChartArea1")
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("Loads")
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("ChartArea1")
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("Loads")
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0R, 20.0R)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLoad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUploadWeatherTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditScheduleCustomerInformation = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxCity = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbxBuildingType = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbxZone = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.nudAnnualKwh = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudCoolingGPM = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.nudHeatingGPM = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nudSasCooling = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudSasHeating = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudIasCooling = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudIasHeating = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudDeltaTCooling = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudDeltaTHeating = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optConstantOA = New System.Windows.Forms.RadioButton()
        Me.optVariableOA = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudQuantityOfChillers = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbxTypeOfChillers = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.nudTotalSizeOfChillers = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.nudPdCost = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudPiCost = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.nudUtility = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudInflation = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPdCoolingGpm = New System.Windows.Forms.TextBox()
        Me.txtPiCoolingGpm = New System.Windows.Forms.TextBox()
        Me.txtSavingsCoolingGpm = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPdHeatingGpm = New System.Windows.Forms.TextBox()
        Me.txtPiHeatingGpm = New System.Windows.Forms.TextBox()
        Me.txtSavingsHeatingGpm = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtPdCoolingDegrees = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtChillerKwh = New System.Windows.Forms.TextBox()
        Me.txtChillerBtuh = New System.Windows.Forms.TextBox()
        Me.txtChillerDollars = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtChwKwh = New System.Windows.Forms.TextBox()
        Me.txtChwBtuh = New System.Windows.Forms.TextBox()
        Me.txtChwDollars = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtCondenserKwh = New System.Windows.Forms.TextBox()
        Me.txtCondenserBtuh = New System.Windows.Forms.TextBox()
        Me.txtCondenserDollars = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.txtCoolingKwh = New System.Windows.Forms.TextBox()
        Me.txtCoolingBtuh = New System.Windows.Forms.TextBox()
        Me.txtCoolingDollars = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtHeatingKwh = New System.Windows.Forms.TextBox()
        Me.txtHeatingBtuh = New System.Windows.Forms.TextBox()
        Me.txtHeatingDollars = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.txtTotalKwh = New System.Windows.Forms.TextBox()
        Me.txtTotalBtuh = New System.Windows.Forms.TextBox()
        Me.txtTotalDollars = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtTotalPercent = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtRoiYears = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtInflationValue = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLeed = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.btnCalculate = New System.Windows.Forms.Button()
        Me.lnkViewDetails = New System.Windows.Forms.LinkLabel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.chtCooling = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pbOutsideAirCooling = New System.Windows.Forms.PictureBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.lblOutsideAirCooling = New System.Windows.Forms.Label()
        Me.pbSkinCooling = New System.Windows.Forms.PictureBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblSkinCooling = New System.Windows.Forms.Label()
        Me.pbPlugCooling = New System.Windows.Forms.PictureBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.lblPlugCooling = New System.Windows.Forms.Label()
        Me.pbPeopleCooling = New System.Windows.Forms.PictureBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lblPeopleCooling = New System.Windows.Forms.Label()
        Me.pbLightingCooling = New System.Windows.Forms.PictureBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lblLightingCooling = New System.Windows.Forms.Label()
        Me.lnkModifyCooling = New System.Windows.Forms.LinkLabel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chtHeating = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.pbOutsideAirHeating = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblOutsideAirHeating = New System.Windows.Forms.Label()
        Me.pbSkinHeating = New System.Windows.Forms.PictureBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lblSkinHeating = New System.Windows.Forms.Label()
        Me.pbPlugHeating = New System.Windows.Forms.PictureBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lblPlugHeating = New System.Windows.Forms.Label()
        Me.pbPeopleHeating = New System.Windows.Forms.PictureBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lblPeopleHeating = New System.Windows.Forms.Label()
        Me.pbLightingHeating = New System.Windows.Forms.PictureBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblLightingHeating = New System.Windows.Forms.Label()
        Me.lnkModifyHeating = New System.Windows.Forms.LinkLabel()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtDisclaimer = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.lnkEnergyValue = New System.Windows.Forms.LinkLabel()
        Me.pbPieChartCooling = New System.Windows.Forms.PictureBox()
        Me.pbPieChartHeating = New System.Windows.Forms.PictureBox()
        CType(Me.nudAnnualKwh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCoolingGPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHeatingGPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSasCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSasHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIasCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIasHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeltaTCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDeltaTHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantityOfChillers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTotalSizeOfChillers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPdCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPiCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUtility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudInflation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOutsideAirCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSkinCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlugCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPeopleCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLightingCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chtHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbOutsideAirHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSkinHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPlugHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPeopleHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLightingHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPieChartCooling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbPieChartHeating, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.mnuLoad, Me.mnuUploadWeatherTable, Me.mnuPrint, Me.mnuExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'mnuSave
        '
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(190, 22)
        Me.mnuSave.Text = "Save"
        '
        'mnuLoad
        '
        Me.mnuLoad.Name = "mnuLoad"
        Me.mnuLoad.Size = New System.Drawing.Size(190, 22)
        Me.mnuLoad.Text = "Load"
        '
        'mnuUploadWeatherTable
        '
        Me.mnuUploadWeatherTable.Name = "mnuUploadWeatherTable"
        Me.mnuUploadWeatherTable.Size = New System.Drawing.Size(190, 22)
        Me.mnuUploadWeatherTable.Text = "Upload Weather Table"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(190, 22)
        Me.mnuPrint.Text = "Print"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(190, 22)
        Me.mnuExit.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditScheduleCustomerInformation})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'mnuEditScheduleCustomerInformation
        '
        Me.mnuEditScheduleCustomerInformation.Name = "mnuEditScheduleCustomerInformation"
        Me.mnuEditScheduleCustomerInformation.Size = New System.Drawing.Size(190, 22)
        Me.mnuEditScheduleCustomerInformation.Text = "Customer Information"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(190, 22)
        Me.mnuAbout.Text = "About"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.cbxCity)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.txtZip)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.cbxBuildingType)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.cbxZone)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.nudAnnualKwh)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(484, 128)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Building and Location"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "City"
        '
        'cbxCity
        '
        Me.cbxCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxCity.FormattingEnabled = True
        Me.cbxCity.Location = New System.Drawing.Point(180, 20)
        Me.cbxCity.Name = "cbxCity"
        Me.cbxCity.Size = New System.Drawing.Size(160, 21)
        Me.cbxCity.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(350, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(20, 13)
        Me.Label37.TabIndex = 2
        Me.Label37.Text = "Zip"
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(380, 20)
        Me.txtZip.MaxLength = 10
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(90, 20)
        Me.txtZip.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Building Type"
        '
        'cbxBuildingType
        '
        Me.cbxBuildingType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxBuildingType.FormattingEnabled = True
        Me.cbxBuildingType.Location = New System.Drawing.Point(180, 46)
        Me.cbxBuildingType.Name = "cbxBuildingType"
        Me.cbxBuildingType.Size = New System.Drawing.Size(200, 21)
        Me.cbxBuildingType.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "ASHRAE Climate Zone"
        '
        'cbxZone
        '
        Me.cbxZone.FormattingEnabled = True
        Me.cbxZone.Location = New System.Drawing.Point(180, 72)
        Me.cbxZone.Name = "cbxZone"
        Me.cbxZone.Size = New System.Drawing.Size(80, 21)
        Me.cbxZone.TabIndex = 7
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 101)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(127, 13)
        Me.Label52.TabIndex = 8
        Me.Label52.Text = "Annual Electricity Use"
        '
        'nudAnnualKwh
        '
        Me.nudAnnualKwh.Increment = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudAnnualKwh.Location = New System.Drawing.Point(180, 98)
        Me.nudAnnualKwh.Maximum = New Decimal(New Integer() {1000000000, 0, 0, 0})
        Me.nudAnnualKwh.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudAnnualKwh.Name = "nudAnnualKwh"
        Me.nudAnnualKwh.Size = New System.Drawing.Size(110, 20)
        Me.nudAnnualKwh.TabIndex = 9
        Me.nudAnnualKwh.Value = New Decimal(New Integer() {1000000, 0, 0, 0})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(294, 101)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(20, 13)
        Me.Label51.TabIndex = 10
        Me.Label51.Text = "kWh"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.nudCoolingGPM)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.nudHeatingGPM)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.nudSasCooling)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.nudSasHeating)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.nudIasCooling)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.nudIasHeating)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.nudDeltaTCooling)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.nudDeltaTHeating)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 160)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(484, 188)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Water System"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(190, 18)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(43, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Cooling"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(320, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 1
        Me.Label20.Text = "Heating"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(8, 39)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Design Flow"
        '
        'nudCoolingGPM
        '
        Me.nudCoolingGPM.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudCoolingGPM.Location = New System.Drawing.Point(190, 36)
        Me.nudCoolingGPM.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudCoolingGPM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCoolingGPM.Name = "nudCoolingGPM"
        Me.nudCoolingGPM.Size = New System.Drawing.Size(80, 20)
        Me.nudCoolingGPM.TabIndex = 3
        Me.nudCoolingGPM.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(272, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(20, 13)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "GPM"
        '
        'nudHeatingGPM
        '
        Me.nudHeatingGPM.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudHeatingGPM.Location = New System.Drawing.Point(320, 36)
        Me.nudHeatingGPM.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudHeatingGPM.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudHeatingGPM.Name = "nudHeatingGPM"
        Me.nudHeatingGPM.Size = New System.Drawing.Size(80, 20)
        Me.nudHeatingGPM.TabIndex = 5
        Me.nudHeatingGPM.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(402, 39)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 13)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "GPM"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(110, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "Supply Air Setpoint"
        '
        'nudSasCooling
        '
        Me.nudSasCooling.Location = New System.Drawing.Point(190, 61)
        Me.nudSasCooling.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.nudSasCooling.Minimum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudSasCooling.Name = "nudSasCooling"
        Me.nudSasCooling.Size = New System.Drawing.Size(80, 20)
        Me.nudSasCooling.TabIndex = 8
        Me.nudSasCooling.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(272, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "°F"
        '
        'nudSasHeating
        '
        Me.nudSasHeating.Location = New System.Drawing.Point(320, 61)
        Me.nudSasHeating.Maximum = New Decimal(New Integer() {140, 0, 0, 0})
        Me.nudSasHeating.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudSasHeating.Name = "nudSasHeating"
        Me.nudSasHeating.Size = New System.Drawing.Size(80, 20)
        Me.nudSasHeating.TabIndex = 10
        Me.nudSasHeating.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(402, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "°F"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 89)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(132, 13)
        Me.Label23.TabIndex = 12
        Me.Label23.Text = "Indoor Ambient Setpoint"
        '
        'nudIasCooling
        '
        Me.nudIasCooling.Location = New System.Drawing.Point(190, 86)
        Me.nudIasCooling.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.nudIasCooling.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudIasCooling.Name = "nudIasCooling"
        Me.nudIasCooling.Size = New System.Drawing.Size(80, 20)
        Me.nudIasCooling.TabIndex = 13
        Me.nudIasCooling.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(272, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "°F"
        '
        'nudIasHeating
        '
        Me.nudIasHeating.Location = New System.Drawing.Point(320, 86)
        Me.nudIasHeating.Maximum = New Decimal(New Integer() {85, 0, 0, 0})
        Me.nudIasHeating.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nudIasHeating.Name = "nudIasHeating"
        Me.nudIasHeating.Size = New System.Drawing.Size(80, 20)
        Me.nudIasHeating.TabIndex = 15
        Me.nudIasHeating.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(402, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "°F"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(8, 114)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 13)
        Me.Label24.TabIndex = 17
        Me.Label24.Text = "Design Water ΔT"
        '
        'nudDeltaTCooling
        '
        Me.nudDeltaTCooling.Location = New System.Drawing.Point(190, 111)
        Me.nudDeltaTCooling.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.nudDeltaTCooling.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDeltaTCooling.Name = "nudDeltaTCooling"
        Me.nudDeltaTCooling.Size = New System.Drawing.Size(80, 20)
        Me.nudDeltaTCooling.TabIndex = 18
        Me.nudDeltaTCooling.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(272, 114)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "°F"
        '
        'nudDeltaTHeating
        '
        Me.nudDeltaTHeating.Location = New System.Drawing.Point(320, 111)
        Me.nudDeltaTHeating.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.nudDeltaTHeating.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDeltaTHeating.Name = "nudDeltaTHeating"
        Me.nudDeltaTHeating.Size = New System.Drawing.Size(80, 20)
        Me.nudDeltaTHeating.TabIndex = 20
        Me.nudDeltaTHeating.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(402, 114)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "°F"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optConstantOA)
        Me.GroupBox1.Controls.Add(Me.optVariableOA)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 136)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(468, 44)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Outside Air"
        '
        'optConstantOA
        '
        Me.optConstantOA.AutoSize = True
        Me.optConstantOA.Checked = True
        Me.optConstantOA.Location = New System.Drawing.Point(10, 18)
        Me.optConstantOA.Name = "optConstantOA"
        Me.optConstantOA.Size = New System.Drawing.Size(67, 17)
        Me.optConstantOA.TabIndex = 0
        Me.optConstantOA.TabStop = True
        Me.optConstantOA.Text = "Constant"
        Me.optConstantOA.UseVisualStyleBackColor = True
        '
        'optVariableOA
        '
        Me.optVariableOA.AutoSize = True
        Me.optVariableOA.Location = New System.Drawing.Point(182, 18)
        Me.optVariableOA.Name = "optVariableOA"
        Me.optVariableOA.Size = New System.Drawing.Size(165, 17)
        Me.optVariableOA.TabIndex = 1
        Me.optVariableOA.Text = "Variable (follows occupancy)"
        Me.optVariableOA.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.nudQuantityOfChillers)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.cbxTypeOfChillers)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.nudTotalSizeOfChillers)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.nudPdCost)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.nudPiCost)
        Me.GroupBox5.Controls.Add(Me.Label40)
        Me.GroupBox5.Controls.Add(Me.nudUtility)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.nudInflation)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 352)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(484, 200)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Chillers and Costs"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(8, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(116, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Quantity of Chillers"
        '
        'nudQuantityOfChillers
        '
        Me.nudQuantityOfChillers.Location = New System.Drawing.Point(264, 20)
        Me.nudQuantityOfChillers.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudQuantityOfChillers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQuantityOfChillers.Name = "nudQuantityOfChillers"
        Me.nudQuantityOfChillers.Size = New System.Drawing.Size(60, 20)
        Me.nudQuantityOfChillers.TabIndex = 1
        Me.nudQuantityOfChillers.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(8, 48)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(93, 13)
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Type of Chillers"
        '
        'cbxTypeOfChillers
        '
        Me.cbxTypeOfChillers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxTypeOfChillers.FormattingEnabled = True
        Me.cbxTypeOfChillers.Location = New System.Drawing.Point(264, 45)
        Me.cbxTypeOfChillers.Name = "cbxTypeOfChillers"
        Me.cbxTypeOfChillers.Size = New System.Drawing.Size(200, 21)
        Me.cbxTypeOfChillers.TabIndex = 3
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(8, 73)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(127, 13)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Total Size of Chillers"
        '
        'nudTotalSizeOfChillers
        '
        Me.nudTotalSizeOfChillers.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudTotalSizeOfChillers.Location = New System.Drawing.Point(264, 70)
        Me.nudTotalSizeOfChillers.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nudTotalSizeOfChillers.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTotalSizeOfChillers.Name = "nudTotalSizeOfChillers"
        Me.nudTotalSizeOfChillers.Size = New System.Drawing.Size(100, 20)
        Me.nudTotalSizeOfChillers.TabIndex = 5
        Me.nudTotalSizeOfChillers.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(368, 73)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(26, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "tons"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(8, 98)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(166, 13)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Pressure Dependent Valve Cost"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(250, 98)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(9, 13)
        Me.Label32.TabIndex = 8
        Me.Label32.Text = "$"
        '
        'nudPdCost
        '
        Me.nudPdCost.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPdCost.Location = New System.Drawing.Point(264, 95)
        Me.nudPdCost.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudPdCost.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPdCost.Name = "nudPdCost"
        Me.nudPdCost.Size = New System.Drawing.Size(100, 20)
        Me.nudPdCost.TabIndex = 9
        Me.nudPdCost.Value = New Decimal(New Integer() {50000, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(8, 123)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(177, 13)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Pressure Independent Valve Cost"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(250, 123)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(9, 13)
        Me.Label38.TabIndex = 11
        Me.Label38.Text = "$"
        '
        'nudPiCost
        '
        Me.nudPiCost.Increment = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudPiCost.Location = New System.Drawing.Point(264, 120)
        Me.nudPiCost.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nudPiCost.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudPiCost.Name = "nudPiCost"
        Me.nudPiCost.Size = New System.Drawing.Size(100, 20)
        Me.nudPiCost.TabIndex = 12
        Me.nudPiCost.Value = New Decimal(New Integer() {60000, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 148)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(71, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "Utility Rate"
        '
        'nudUtility
        '
        Me.nudUtility.DecimalPlaces = 3
        Me.nudUtility.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nudUtility.Location = New System.Drawing.Point(264, 145)
        Me.nudUtility.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudUtility.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudUtility.Name = "nudUtility"
        Me.nudUtility.Size = New System.Drawing.Size(100, 20)
        Me.nudUtility.TabIndex = 14
        Me.nudUtility.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(368, 148)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "$/kWh"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(8, 173)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Inflation Rate"
        '
        'nudInflation
        '
        Me.nudInflation.Location = New System.Drawing.Point(264, 170)
        Me.nudInflation.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudInflation.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudInflation.Name = "nudInflation"
        Me.nudInflation.Size = New System.Drawing.Size(60, 20)
        Me.nudInflation.TabIndex = 17
        Me.nudInflation.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(328, 173)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(9, 13)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "%"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label34)
        Me.GroupBox6.Controls.Add(Me.Label59)
        Me.GroupBox6.Controls.Add(Me.Label60)
        Me.GroupBox6.Controls.Add(Me.Label33)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.txtPdCoolingGpm)
        Me.GroupBox6.Controls.Add(Me.txtPiCoolingGpm)
        Me.GroupBox6.Controls.Add(Me.txtSavingsCoolingGpm)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.txtPdHeatingGpm)
        Me.GroupBox6.Controls.Add(Me.txtPiHeatingGpm)
        Me.GroupBox6.Controls.Add(Me.txtSavingsHeatingGpm)
        Me.GroupBox6.Controls.Add(Me.Label15)
        Me.GroupBox6.Controls.Add(Me.txtPdCoolingDegrees)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label65)
        Me.GroupBox6.Controls.Add(Me.Label64)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.Label61)
        Me.GroupBox6.Controls.Add(Me.txtChillerKwh)
        Me.GroupBox6.Controls.Add(Me.txtChillerBtuh)
        Me.GroupBox6.Controls.Add(Me.txtChillerDollars)
        Me.GroupBox6.Controls.Add(Me.Label62)
        Me.GroupBox6.Controls.Add(Me.txtChwKwh)
        Me.GroupBox6.Controls.Add(Me.txtChwBtuh)
        Me.GroupBox6.Controls.Add(Me.txtChwDollars)
        Me.GroupBox6.Controls.Add(Me.Label63)
        Me.GroupBox6.Controls.Add(Me.txtCondenserKwh)
        Me.GroupBox6.Controls.Add(Me.txtCondenserBtuh)
        Me.GroupBox6.Controls.Add(Me.txtCondenserDollars)
        Me.GroupBox6.Controls.Add(Me.Label67)
        Me.GroupBox6.Controls.Add(Me.txtCoolingKwh)
        Me.GroupBox6.Controls.Add(Me.txtCoolingBtuh)
        Me.GroupBox6.Controls.Add(Me.txtCoolingDollars)
        Me.GroupBox6.Controls.Add(Me.Label66)
        Me.GroupBox6.Controls.Add(Me.txtHeatingKwh)
        Me.GroupBox6.Controls.Add(Me.txtHeatingBtuh)
        Me.GroupBox6.Controls.Add(Me.txtHeatingDollars)
        Me.GroupBox6.Controls.Add(Me.Label72)
        Me.GroupBox6.Controls.Add(Me.txtTotalKwh)
        Me.GroupBox6.Controls.Add(Me.txtTotalBtuh)
        Me.GroupBox6.Controls.Add(Me.txtTotalDollars)
        Me.GroupBox6.Controls.Add(Me.Label69)
        Me.GroupBox6.Controls.Add(Me.txtTotalPercent)
        Me.GroupBox6.Controls.Add(Me.Label68)
        Me.GroupBox6.Controls.Add(Me.Label73)
        Me.GroupBox6.Controls.Add(Me.txtRoiYears)
        Me.GroupBox6.Controls.Add(Me.Label70)
        Me.GroupBox6.Controls.Add(Me.Label71)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.txtInflationValue)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.txtLeed)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.btnCalculate)
        Me.GroupBox6.Controls.Add(Me.lnkViewDetails)
        Me.GroupBox6.Location = New System.Drawing.Point(500, 306)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(492, 386)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Results (PIVs compared with PDVs)"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 20)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(104, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Average Water Flow"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(210, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(54, 13)
        Me.Label59.TabIndex = 1
        Me.Label59.Text = "With PDVs"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.Location = New System.Drawing.Point(300, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(54, 13)
        Me.Label60.TabIndex = 2
        Me.Label60.Text = "With PIVs"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(390, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(43, 13)
        Me.Label33.TabIndex = 3
        Me.Label33.Text = "Savings"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Cooling (GPM)"
        '
        'txtPdCoolingGpm
        '
        Me.txtPdCoolingGpm.Location = New System.Drawing.Point(210, 38)
        Me.txtPdCoolingGpm.Name = "txtPdCoolingGpm"
        Me.txtPdCoolingGpm.ReadOnly = True
        Me.txtPdCoolingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtPdCoolingGpm.TabIndex = 5
        Me.txtPdCoolingGpm.TabStop = False
        Me.txtPdCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPiCoolingGpm
        '
        Me.txtPiCoolingGpm.Location = New System.Drawing.Point(300, 38)
        Me.txtPiCoolingGpm.Name = "txtPiCoolingGpm"
        Me.txtPiCoolingGpm.ReadOnly = True
        Me.txtPiCoolingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtPiCoolingGpm.TabIndex = 6
        Me.txtPiCoolingGpm.TabStop = False
        Me.txtPiCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSavingsCoolingGpm
        '
        Me.txtSavingsCoolingGpm.Location = New System.Drawing.Point(390, 38)
        Me.txtSavingsCoolingGpm.Name = "txtSavingsCoolingGpm"
        Me.txtSavingsCoolingGpm.ReadOnly = True
        Me.txtSavingsCoolingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtSavingsCoolingGpm.TabIndex = 7
        Me.txtSavingsCoolingGpm.TabStop = False
        Me.txtSavingsCoolingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 65)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Heating (GPM)"
        '
        'txtPdHeatingGpm
        '
        Me.txtPdHeatingGpm.Location = New System.Drawing.Point(210, 62)
        Me.txtPdHeatingGpm.Name = "txtPdHeatingGpm"
        Me.txtPdHeatingGpm.ReadOnly = True
        Me.txtPdHeatingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtPdHeatingGpm.TabIndex = 9
        Me.txtPdHeatingGpm.TabStop = False
        Me.txtPdHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPiHeatingGpm
        '
        Me.txtPiHeatingGpm.Location = New System.Drawing.Point(300, 62)
        Me.txtPiHeatingGpm.Name = "txtPiHeatingGpm"
        Me.txtPiHeatingGpm.ReadOnly = True
        Me.txtPiHeatingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtPiHeatingGpm.TabIndex = 10
        Me.txtPiHeatingGpm.TabStop = False
        Me.txtPiHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSavingsHeatingGpm
        '
        Me.txtSavingsHeatingGpm.Location = New System.Drawing.Point(390, 62)
        Me.txtSavingsHeatingGpm.Name = "txtSavingsHeatingGpm"
        Me.txtSavingsHeatingGpm.ReadOnly = True
        Me.txtSavingsHeatingGpm.Size = New System.Drawing.Size(84, 20)
        Me.txtSavingsHeatingGpm.TabIndex = 11
        Me.txtSavingsHeatingGpm.TabStop = False
        Me.txtSavingsHeatingGpm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Mean Cooling ΔT with PDVs"
        '
        'txtPdCoolingDegrees
        '
        Me.txtPdCoolingDegrees.Location = New System.Drawing.Point(210, 86)
        Me.txtPdCoolingDegrees.Name = "txtPdCoolingDegrees"
        Me.txtPdCoolingDegrees.ReadOnly = True
        Me.txtPdCoolingDegrees.Size = New System.Drawing.Size(84, 20)
        Me.txtPdCoolingDegrees.TabIndex = 13
        Me.txtPdCoolingDegrees.TabStop = False
        Me.txtPdCoolingDegrees.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(296, 89)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "°F"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(8, 118)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(121, 13)
        Me.Label65.TabIndex = 15
        Me.Label65.Text = "Annual Energy Savings"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(210, 118)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(20, 13)
        Me.Label64.TabIndex = 16
        Me.Label64.Text = "kWh"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(300, 118)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(20, 13)
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "BTU"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(390, 118)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(9, 13)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "$"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(8, 139)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(43, 13)
        Me.Label61.TabIndex = 19
        Me.Label61.Text = "Chiller"
        '
        'txtChillerKwh
        '
        Me.txtChillerKwh.Location = New System.Drawing.Point(210, 136)
        Me.txtChillerKwh.Name = "txtChillerKwh"
        Me.txtChillerKwh.ReadOnly = True
        Me.txtChillerKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtChillerKwh.TabIndex = 20
        Me.txtChillerKwh.TabStop = False
        Me.txtChillerKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChillerBtuh
        '
        Me.txtChillerBtuh.Location = New System.Drawing.Point(300, 136)
        Me.txtChillerBtuh.Name = "txtChillerBtuh"
        Me.txtChillerBtuh.ReadOnly = True
        Me.txtChillerBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtChillerBtuh.TabIndex = 21
        Me.txtChillerBtuh.TabStop = False
        Me.txtChillerBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChillerDollars
        '
        Me.txtChillerDollars.Location = New System.Drawing.Point(390, 136)
        Me.txtChillerDollars.Name = "txtChillerDollars"
        Me.txtChillerDollars.ReadOnly = True
        Me.txtChillerDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtChillerDollars.TabIndex = 22
        Me.txtChillerDollars.TabStop = False
        Me.txtChillerDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(8, 163)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(110, 13)
        Me.Label62.TabIndex = 23
        Me.Label62.Text = "Chilled Water Pumps"
        '
        'txtChwKwh
        '
        Me.txtChwKwh.Location = New System.Drawing.Point(210, 160)
        Me.txtChwKwh.Name = "txtChwKwh"
        Me.txtChwKwh.ReadOnly = True
        Me.txtChwKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtChwKwh.TabIndex = 24
        Me.txtChwKwh.TabStop = False
        Me.txtChwKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChwBtuh
        '
        Me.txtChwBtuh.Location = New System.Drawing.Point(300, 160)
        Me.txtChwBtuh.Name = "txtChwBtuh"
        Me.txtChwBtuh.ReadOnly = True
        Me.txtChwBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtChwBtuh.TabIndex = 25
        Me.txtChwBtuh.TabStop = False
        Me.txtChwBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtChwDollars
        '
        Me.txtChwDollars.Location = New System.Drawing.Point(390, 160)
        Me.txtChwDollars.Name = "txtChwDollars"
        Me.txtChwDollars.ReadOnly = True
        Me.txtChwDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtChwDollars.TabIndex = 26
        Me.txtChwDollars.TabStop = False
        Me.txtChwDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(8, 187)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(121, 13)
        Me.Label63.TabIndex = 27
        Me.Label63.Text = "Condenser Water Pumps"
        '
        'txtCondenserKwh
        '
        Me.txtCondenserKwh.Location = New System.Drawing.Point(210, 184)
        Me.txtCondenserKwh.Name = "txtCondenserKwh"
        Me.txtCondenserKwh.ReadOnly = True
        Me.txtCondenserKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtCondenserKwh.TabIndex = 28
        Me.txtCondenserKwh.TabStop = False
        Me.txtCondenserKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCondenserBtuh
        '
        Me.txtCondenserBtuh.Location = New System.Drawing.Point(300, 184)
        Me.txtCondenserBtuh.Name = "txtCondenserBtuh"
        Me.txtCondenserBtuh.ReadOnly = True
        Me.txtCondenserBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtCondenserBtuh.TabIndex = 29
        Me.txtCondenserBtuh.TabStop = False
        Me.txtCondenserBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCondenserDollars
        '
        Me.txtCondenserDollars.Location = New System.Drawing.Point(390, 184)
        Me.txtCondenserDollars.Name = "txtCondenserDollars"
        Me.txtCondenserDollars.ReadOnly = True
        Me.txtCondenserDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtCondenserDollars.TabIndex = 30
        Me.txtCondenserDollars.TabStop = False
        Me.txtCondenserDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(8, 211)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(76, 13)
        Me.Label67.TabIndex = 31
        Me.Label67.Text = "Cooling Total"
        '
        'txtCoolingKwh
        '
        Me.txtCoolingKwh.Location = New System.Drawing.Point(210, 208)
        Me.txtCoolingKwh.Name = "txtCoolingKwh"
        Me.txtCoolingKwh.ReadOnly = True
        Me.txtCoolingKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtCoolingKwh.TabIndex = 32
        Me.txtCoolingKwh.TabStop = False
        Me.txtCoolingKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoolingBtuh
        '
        Me.txtCoolingBtuh.Location = New System.Drawing.Point(300, 208)
        Me.txtCoolingBtuh.Name = "txtCoolingBtuh"
        Me.txtCoolingBtuh.ReadOnly = True
        Me.txtCoolingBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtCoolingBtuh.TabIndex = 33
        Me.txtCoolingBtuh.TabStop = False
        Me.txtCoolingBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCoolingDollars
        '
        Me.txtCoolingDollars.Location = New System.Drawing.Point(390, 208)
        Me.txtCoolingDollars.Name = "txtCoolingDollars"
        Me.txtCoolingDollars.ReadOnly = True
        Me.txtCoolingDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtCoolingDollars.TabIndex = 34
        Me.txtCoolingDollars.TabStop = False
        Me.txtCoolingDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(8, 235)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(144, 13)
        Me.Label66.TabIndex = 35
        Me.Label66.Text = "Heating (Hot Water Pumps)"
        '
        'txtHeatingKwh
        '
        Me.txtHeatingKwh.Location = New System.Drawing.Point(210, 232)
        Me.txtHeatingKwh.Name = "txtHeatingKwh"
        Me.txtHeatingKwh.ReadOnly = True
        Me.txtHeatingKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtHeatingKwh.TabIndex = 36
        Me.txtHeatingKwh.TabStop = False
        Me.txtHeatingKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeatingBtuh
        '
        Me.txtHeatingBtuh.Location = New System.Drawing.Point(300, 232)
        Me.txtHeatingBtuh.Name = "txtHeatingBtuh"
        Me.txtHeatingBtuh.ReadOnly = True
        Me.txtHeatingBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtHeatingBtuh.TabIndex = 37
        Me.txtHeatingBtuh.TabStop = False
        Me.txtHeatingBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHeatingDollars
        '
        Me.txtHeatingDollars.Location = New System.Drawing.Point(390, 232)
        Me.txtHeatingDollars.Name = "txtHeatingDollars"
        Me.txtHeatingDollars.ReadOnly = True
        Me.txtHeatingDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtHeatingDollars.TabIndex = 38
        Me.txtHeatingDollars.TabStop = False
        Me.txtHeatingDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(8, 259)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(32, 13)
        Me.Label72.TabIndex = 39
        Me.Label72.Text = "Total"
        '
        'txtTotalKwh
        '
        Me.txtTotalKwh.Location = New System.Drawing.Point(210, 256)
        Me.txtTotalKwh.Name = "txtTotalKwh"
        Me.txtTotalKwh.ReadOnly = True
        Me.txtTotalKwh.Size = New System.Drawing.Size(84, 20)
        Me.txtTotalKwh.TabIndex = 40
        Me.txtTotalKwh.TabStop = False
        Me.txtTotalKwh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalBtuh
        '
        Me.txtTotalBtuh.Location = New System.Drawing.Point(300, 256)
        Me.txtTotalBtuh.Name = "txtTotalBtuh"
        Me.txtTotalBtuh.ReadOnly = True
        Me.txtTotalBtuh.Size = New System.Drawing.Size(84, 20)
        Me.txtTotalBtuh.TabIndex = 41
        Me.txtTotalBtuh.TabStop = False
        Me.txtTotalBtuh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotalDollars
        '
        Me.txtTotalDollars.Location = New System.Drawing.Point(390, 256)
        Me.txtTotalDollars.Name = "txtTotalDollars"
        Me.txtTotalDollars.ReadOnly = True
        Me.txtTotalDollars.Size = New System.Drawing.Size(84, 20)
        Me.txtTotalDollars.TabIndex = 42
        Me.txtTotalDollars.TabStop = False
        Me.txtTotalDollars.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(8, 291)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(138, 13)
        Me.Label69.TabIndex = 43
        Me.Label69.Text = "Annual Electricity Saved"
        '
        'txtTotalPercent
        '
        Me.txtTotalPercent.Location = New System.Drawing.Point(210, 288)
        Me.txtTotalPercent.Name = "txtTotalPercent"
        Me.txtTotalPercent.ReadOnly = True
        Me.txtTotalPercent.Size = New System.Drawing.Size(60, 20)
        Me.txtTotalPercent.TabIndex = 44
        Me.txtTotalPercent.TabStop = False
        Me.txtTotalPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(272, 291)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(9, 13)
        Me.Label68.TabIndex = 45
        Me.Label68.Text = "%"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(8, 315)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(144, 13)
        Me.Label73.TabIndex = 46
        Me.Label73.Text = "Payback of Extra PIV Cost"
        '
        'txtRoiYears
        '
        Me.txtRoiYears.Location = New System.Drawing.Point(210, 312)
        Me.txtRoiYears.Name = "txtRoiYears"
        Me.txtRoiYears.ReadOnly = True
        Me.txtRoiYears.Size = New System.Drawing.Size(60, 20)
        Me.txtRoiYears.TabIndex = 47
        Me.txtRoiYears.TabStop = False
        Me.txtRoiYears.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(272, 315)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(32, 13)
        Me.Label70.TabIndex = 48
        Me.Label70.Text = "years"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(8, 339)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(160, 13)
        Me.Label71.TabIndex = 49
        Me.Label71.Text = "10-Year Value with Inflation"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(196, 339)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(9, 13)
        Me.Label17.TabIndex = 50
        Me.Label17.Text = "$"
        '
        'txtInflationValue
        '
        Me.txtInflationValue.Location = New System.Drawing.Point(210, 336)
        Me.txtInflationValue.Name = "txtInflationValue"
        Me.txtInflationValue.ReadOnly = True
        Me.txtInflationValue.Size = New System.Drawing.Size(60, 20)
        Me.txtInflationValue.TabIndex = 51
        Me.txtInflationValue.TabStop = False
        Me.txtInflationValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 363)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 13)
        Me.Label18.TabIndex = 52
        Me.Label18.Text = "LEED v4 Energy Points"
        '
        'txtLeed
        '
        Me.txtLeed.Location = New System.Drawing.Point(210, 360)
        Me.txtLeed.Name = "txtLeed"
        Me.txtLeed.ReadOnly = True
        Me.txtLeed.Size = New System.Drawing.Size(60, 20)
        Me.txtLeed.TabIndex = 53
        Me.txtLeed.TabStop = False
        Me.txtLeed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(272, 363)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(37, 13)
        Me.Label45.TabIndex = 54
        Me.Label45.Text = "points"
        '
        'btnCalculate
        '
        Me.btnCalculate.Enabled = False
        Me.btnCalculate.Location = New System.Drawing.Point(360, 292)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(114, 30)
        Me.btnCalculate.TabIndex = 55
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'lnkViewDetails
        '
        Me.lnkViewDetails.AutoSize = True
        Me.lnkViewDetails.Location = New System.Drawing.Point(360, 334)
        Me.lnkViewDetails.Name = "lnkViewDetails"
        Me.lnkViewDetails.Size = New System.Drawing.Size(65, 13)
        Me.lnkViewDetails.TabIndex = 56
        Me.lnkViewDetails.TabStop = True
        Me.lnkViewDetails.Text = "View Details"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(506, 34)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(76, 13)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "Cooling Loads"
        '
        'chtCooling
        '
        Me.chtCooling.ChartAreas.Add(ChartArea1)
        Me.chtCooling.Location = New System.Drawing.Point(552, 50)
        Me.chtCooling.Name = "chtCooling"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        DataPoint1.Color = System.Drawing.Color.RoyalBlue
        Series1.Points.Add(DataPoint1)
        DataPoint2.Color = System.Drawing.Color.DarkOrange
        Series1.Points.Add(DataPoint2)
        DataPoint3.Color = System.Drawing.Color.MediumPurple
        Series1.Points.Add(DataPoint3)
        DataPoint4.Color = System.Drawing.Color.ForestGreen
        Series1.Points.Add(DataPoint4)
        DataPoint5.Color = System.Drawing.Color.Crimson
        Series1.Points.Add(DataPoint5)
        Me.chtCooling.Series.Add(Series1)
        Me.chtCooling.Size = New System.Drawing.Size(140, 140)
        Me.chtCooling.TabIndex = 6
        '
        'pbOutsideAirCooling
        '
        Me.pbOutsideAirCooling.BackColor = System.Drawing.Color.RoyalBlue
        Me.pbOutsideAirCooling.Location = New System.Drawing.Point(560, 196)
        Me.pbOutsideAirCooling.Name = "pbOutsideAirCooling"
        Me.pbOutsideAirCooling.Size = New System.Drawing.Size(12, 12)
        Me.pbOutsideAirCooling.TabIndex = 7
        Me.pbOutsideAirCooling.TabStop = False
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(578, 195)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(65, 13)
        Me.Label54.TabIndex = 8
        Me.Label54.Text = "Outside Air"
        '
        'lblOutsideAirCooling
        '
        Me.lblOutsideAirCooling.AutoSize = True
        Me.lblOutsideAirCooling.Location = New System.Drawing.Point(660, 195)
        Me.lblOutsideAirCooling.Name = "lblOutsideAirCooling"
        Me.lblOutsideAirCooling.Size = New System.Drawing.Size(32, 13)
        Me.lblOutsideAirCooling.TabIndex = 9
        Me.lblOutsideAirCooling.Text = "20.0%"
        '
        'pbSkinCooling
        '
        Me.pbSkinCooling.BackColor = System.Drawing.Color.DarkOrange
        Me.pbSkinCooling.Location = New System.Drawing.Point(560, 214)
        Me.pbSkinCooling.Name = "pbSkinCooling"
        Me.pbSkinCooling.Size = New System.Drawing.Size(12, 12)
        Me.pbSkinCooling.TabIndex = 10
        Me.pbSkinCooling.TabStop = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(578, 213)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(26, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "Skin"
        '
        'lblSkinCooling
        '
        Me.lblSkinCooling.AutoSize = True
        Me.lblSkinCooling.Location = New System.Drawing.Point(660, 213)
        Me.lblSkinCooling.Name = "lblSkinCooling"
        Me.lblSkinCooling.Size = New System.Drawing.Size(32, 13)
        Me.lblSkinCooling.TabIndex = 12
        Me.lblSkinCooling.Text = "20.0%"
        '
        'pbPlugCooling
        '
        Me.pbPlugCooling.BackColor = System.Drawing.Color.MediumPurple
        Me.pbPlugCooling.Location = New System.Drawing.Point(560, 232)
        Me.pbPlugCooling.Name = "pbPlugCooling"
        Me.pbPlugCooling.Size = New System.Drawing.Size(12, 12)
        Me.pbPlugCooling.TabIndex = 13
        Me.pbPlugCooling.TabStop = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(578, 231)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(26, 13)
        Me.Label56.TabIndex = 14
        Me.Label56.Text = "Plug"
        '
        'lblPlugCooling
        '
        Me.lblPlugCooling.AutoSize = True
        Me.lblPlugCooling.Location = New System.Drawing.Point(660, 231)
        Me.lblPlugCooling.Name = "lblPlugCooling"
        Me.lblPlugCooling.Size = New System.Drawing.Size(32, 13)
        Me.lblPlugCooling.TabIndex = 15
        Me.lblPlugCooling.Text = "20.0%"
        '
        'pbPeopleCooling
        '
        Me.pbPeopleCooling.BackColor = System.Drawing.Color.ForestGreen
        Me.pbPeopleCooling.Location = New System.Drawing.Point(560, 250)
        Me.pbPeopleCooling.Name = "pbPeopleCooling"
        Me.pbPeopleCooling.Size = New System.Drawing.Size(12, 12)
        Me.pbPeopleCooling.TabIndex = 16
        Me.pbPeopleCooling.TabStop = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(578, 249)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(37, 13)
        Me.Label57.TabIndex = 17
        Me.Label57.Text = "People"
        '
        'lblPeopleCooling
        '
        Me.lblPeopleCooling.AutoSize = True
        Me.lblPeopleCooling.Location = New System.Drawing.Point(660, 249)
        Me.lblPeopleCooling.Name = "lblPeopleCooling"
        Me.lblPeopleCooling.Size = New System.Drawing.Size(32, 13)
        Me.lblPeopleCooling.TabIndex = 18
        Me.lblPeopleCooling.Text = "20.0%"
        '
        'pbLightingCooling
        '
        Me.pbLightingCooling.BackColor = System.Drawing.Color.Crimson
        Me.pbLightingCooling.Location = New System.Drawing.Point(560, 268)
        Me.pbLightingCooling.Name = "pbLightingCooling"
        Me.pbLightingCooling.Size = New System.Drawing.Size(12, 12)
        Me.pbLightingCooling.TabIndex = 19
        Me.pbLightingCooling.TabStop = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(578, 267)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(48, 13)
        Me.Label58.TabIndex = 20
        Me.Label58.Text = "Lighting"
        '
        'lblLightingCooling
        '
        Me.lblLightingCooling.AutoSize = True
        Me.lblLightingCooling.Location = New System.Drawing.Point(660, 267)
        Me.lblLightingCooling.Name = "lblLightingCooling"
        Me.lblLightingCooling.Size = New System.Drawing.Size(32, 13)
        Me.lblLightingCooling.TabIndex = 21
        Me.lblLightingCooling.Text = "20.0%"
        '
        'lnkModifyCooling
        '
        Me.lnkModifyCooling.AutoSize = True
        Me.lnkModifyCooling.Location = New System.Drawing.Point(506, 284)
        Me.lnkModifyCooling.Name = "lnkModifyCooling"
        Me.lnkModifyCooling.Size = New System.Drawing.Size(38, 13)
        Me.lnkModifyCooling.TabIndex = 22
        Me.lnkModifyCooling.TabStop = True
        Me.lnkModifyCooling.Text = "Modify"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(754, 34)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(76, 13)
        Me.Label39.TabIndex = 23
        Me.Label39.Text = "Heating Loads"
        '
        'chtHeating
        '
        Me.chtHeating.ChartAreas.Add(ChartArea2)
        Me.chtHeating.Location = New System.Drawing.Point(800, 50)
        Me.chtHeating.Name = "chtHeating"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Pie
        DataPoint6.Color = System.Drawing.Color.RoyalBlue
        Series2.Points.Add(DataPoint6)
        DataPoint7.Color = System.Drawing.Color.DarkOrange
        Series2.Points.Add(DataPoint7)
        DataPoint8.Color = System.Drawing.Color.MediumPurple
        Series2.Points.Add(DataPoint8)
        DataPoint9.Color = System.Drawing.Color.ForestGreen
        Series2.Points.Add(DataPoint9)
        DataPoint10.Color = System.Drawing.Color.Crimson
        Series2.Points.Add(DataPoint10)
        Me.chtHeating.Series.Add(Series2)
        Me.chtHeating.Size = New System.Drawing.Size(140, 140)
        Me.chtHeating.TabIndex = 24
        '
        'pbOutsideAirHeating
        '
        Me.pbOutsideAirHeating.BackColor = System.Drawing.Color.RoyalBlue
        Me.pbOutsideAirHeating.Location = New System.Drawing.Point(808, 196)
        Me.pbOutsideAirHeating.Name = "pbOutsideAirHeating"
        Me.pbOutsideAirHeating.Size = New System.Drawing.Size(12, 12)
        Me.pbOutsideAirHeating.TabIndex = 25
        Me.pbOutsideAirHeating.TabStop = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(826, 195)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 13)
        Me.Label41.TabIndex = 26
        Me.Label41.Text = "Outside Air"
        '
        'lblOutsideAirHeating
        '
        Me.lblOutsideAirHeating.AutoSize = True
        Me.lblOutsideAirHeating.Location = New System.Drawing.Point(908, 195)
        Me.lblOutsideAirHeating.Name = "lblOutsideAirHeating"
        Me.lblOutsideAirHeating.Size = New System.Drawing.Size(32, 13)
        Me.lblOutsideAirHeating.TabIndex = 27
        Me.lblOutsideAirHeating.Text = "20.0%"
        '
        'pbSkinHeating
        '
        Me.pbSkinHeating.BackColor = System.Drawing.Color.DarkOrange
        Me.pbSkinHeating.Location = New System.Drawing.Point(808, 214)
        Me.pbSkinHeating.Name = "pbSkinHeating"
        Me.pbSkinHeating.Size = New System.Drawing.Size(12, 12)
        Me.pbSkinHeating.TabIndex = 28
        Me.pbSkinHeating.TabStop = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(826, 213)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(26, 13)
        Me.Label43.TabIndex = 29
        Me.Label43.Text = "Skin"
        '
        'lblSkinHeating
        '
        Me.lblSkinHeating.AutoSize = True
        Me.lblSkinHeating.Location = New System.Drawing.Point(908, 213)
        Me.lblSkinHeating.Name = "lblSkinHeating"
        Me.lblSkinHeating.Size = New System.Drawing.Size(32, 13)
        Me.lblSkinHeating.TabIndex = 30
        Me.lblSkinHeating.Text = "20.0%"
        '
        'pbPlugHeating
        '
        Me.pbPlugHeating.BackColor = System.Drawing.Color.MediumPurple
        Me.pbPlugHeating.Location = New System.Drawing.Point(808, 232)
        Me.pbPlugHeating.Name = "pbPlugHeating"
        Me.pbPlugHeating.Size = New System.Drawing.Size(12, 12)
        Me.pbPlugHeating.TabIndex = 31
        Me.pbPlugHeating.TabStop = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(826, 231)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(26, 13)
        Me.Label48.TabIndex = 32
        Me.Label48.Text = "Plug"
        '
        'lblPlugHeating
        '
        Me.lblPlugHeating.AutoSize = True
        Me.lblPlugHeating.Location = New System.Drawing.Point(908, 231)
        Me.lblPlugHeating.Name = "lblPlugHeating"
        Me.lblPlugHeating.Size = New System.Drawing.Size(32, 13)
        Me.lblPlugHeating.TabIndex = 33
        Me.lblPlugHeating.Text = "20.0%"
        '
        'pbPeopleHeating
        '
        Me.pbPeopleHeating.BackColor = System.Drawing.Color.ForestGreen
        Me.pbPeopleHeating.Location = New System.Drawing.Point(808, 250)
        Me.pbPeopleHeating.Name = "pbPeopleHeating"
        Me.pbPeopleHeating.Size = New System.Drawing.Size(12, 12)
        Me.pbPeopleHeating.TabIndex = 34
        Me.pbPeopleHeating.TabStop = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(826, 249)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 35
        Me.Label49.Text = "People"
        '
        'lblPeopleHeating
        '
        Me.lblPeopleHeating.AutoSize = True
        Me.lblPeopleHeating.Location = New System.Drawing.Point(908, 249)
        Me.lblPeopleHeating.Name = "lblPeopleHeating"
        Me.lblPeopleHeating.Size = New System.Drawing.Size(32, 13)
        Me.lblPeopleHeating.TabIndex = 36
        Me.lblPeopleHeating.Text = "20.0%"
        '
        'pbLightingHeating
        '
        Me.pbLightingHeating.BackColor = System.Drawing.Color.Crimson
        Me.pbLightingHeating.Location = New System.Drawing.Point(808, 268)
        Me.pbLightingHeating.Name = "pbLightingHeating"
        Me.pbLightingHeating.Size = New System.Drawing.Size(12, 12)
        Me.pbLightingHeating.TabIndex = 37
        Me.pbLightingHeating.TabStop = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(826, 267)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(48, 13)
        Me.Label50.TabIndex = 38
        Me.Label50.Text = "Lighting"
        '
        'lblLightingHeating
        '
        Me.lblLightingHeating.AutoSize = True
        Me.lblLightingHeating.Location = New System.Drawing.Point(908, 267)
        Me.lblLightingHeating.Name = "lblLightingHeating"
        Me.lblLightingHeating.Size = New System.Drawing.Size(32, 13)
        Me.lblLightingHeating.TabIndex = 39
        Me.lblLightingHeating.Text = "20.0%"
        '
        'lnkModifyHeating
        '
        Me.lnkModifyHeating.AutoSize = True
        Me.lnkModifyHeating.Location = New System.Drawing.Point(754, 284)
        Me.lnkModifyHeating.Name = "lnkModifyHeating"
        Me.lnkModifyHeating.Size = New System.Drawing.Size(38, 13)
        Me.lnkModifyHeating.TabIndex = 40
        Me.lnkModifyHeating.TabStop = True
        Me.lnkModifyHeating.Text = "Modify"
        '
        'pbLogo
        '
        Me.pbLogo.Location = New System.Drawing.Point(8, 562)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(96, 96)
        Me.pbLogo.TabIndex = 41
        Me.pbLogo.TabStop = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(112, 562)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(60, 13)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Disclaimer"
        '
        'txtDisclaimer
        '
        Me.txtDisclaimer.Location = New System.Drawing.Point(112, 578)
        Me.txtDisclaimer.Multiline = True
        Me.txtDisclaimer.Name = "txtDisclaimer"
        Me.txtDisclaimer.ReadOnly = True
        Me.txtDisclaimer.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDisclaimer.Size = New System.Drawing.Size(380, 80)
        Me.txtDisclaimer.TabIndex = 43
        Me.txtDisclaimer.TabStop = False
        Me.txtDisclaimer.Text = "Results are estimates based on typical load shares and schedules for the building type, the weather data of the location and the values entered. Actual energy use and savings depend on the equipment, its controls and how the building is run. Check the results before using them for design or purchasing decisions."
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(8, 670)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(65, 13)
        Me.Label46.TabIndex = 44
        Me.Label46.Text = "Learn more:"
        '
        'lnkEnergyValue
        '
        Me.lnkEnergyValue.AutoSize = True
        Me.lnkEnergyValue.Location = New System.Drawing.Point(112, 670)
        Me.lnkEnergyValue.Name = "lnkEnergyValue"
        Me.lnkEnergyValue.Size = New System.Drawing.Size(270, 13)
        Me.lnkEnergyValue.TabIndex = 45
        Me.lnkEnergyValue.TabStop = True
        Me.lnkEnergyValue.Tag = "PDF Files/PIV Energy Value.pdf"
        Me.lnkEnergyValue.Text = "The Energy Value of Pressure Independent Valves (PDF)"
        '
        'pbPieChartCooling
        '
        Me.pbPieChartCooling.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPieChartCooling.Location = New System.Drawing.Point(500, 28)
        Me.pbPieChartCooling.Name = "pbPieChartCooling"
        Me.pbPieChartCooling.Size = New System.Drawing.Size(244, 274)
        Me.pbPieChartCooling.TabIndex = 46
        Me.pbPieChartCooling.TabStop = False
        '
        'pbPieChartHeating
        '
        Me.pbPieChartHeating.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbPieChartHeating.Location = New System.Drawing.Point(748, 28)
        Me.pbPieChartHeating.Name = "pbPieChartHeating"
        Me.pbPieChartHeating.Size = New System.Drawing.Size(244, 274)
        Me.pbPieChartHeating.TabIndex = 47
        Me.pbPieChartHeating.TabStop = False
        '
        'frmPivEnergyModelingTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.chtCooling)
        Me.Controls.Add(Me.pbOutsideAirCooling)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.lblOutsideAirCooling)
        Me.Controls.Add(Me.pbSkinCooling)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.lblSkinCooling)
        Me.Controls.Add(Me.pbPlugCooling)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.lblPlugCooling)
        Me.Controls.Add(Me.pbPeopleCooling)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.lblPeopleCooling)
        Me.Controls.Add(Me.pbLightingCooling)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.lblLightingCooling)
        Me.Controls.Add(Me.lnkModifyCooling)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.chtHeating)
        Me.Controls.Add(Me.pbOutsideAirHeating)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.lblOutsideAirHeating)
        Me.Controls.Add(Me.pbSkinHeating)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.lblSkinHeating)
        Me.Controls.Add(Me.pbPlugHeating)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.lblPlugHeating)
        Me.Controls.Add(Me.pbPeopleHeating)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.lblPeopleHeating)
        Me.Controls.Add(Me.pbLightingHeating)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.lblLightingHeating)
        Me.Controls.Add(Me.lnkModifyHeating)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.txtDisclaimer)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.lnkEnergyValue)
        Me.Controls.Add(Me.pbPieChartCooling)
        Me.Controls.Add(Me.pbPieChartHeating)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmPivEnergyModelingTool"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PIV Energy Modeling Tool"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudAnnualKwh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCoolingGPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHeatingGPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSasCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSasHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIasCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIasHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeltaTCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDeltaTHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantityOfChillers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTotalSizeOfChillers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPdCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPiCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUtility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudInflation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOutsideAirCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSkinCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlugCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPeopleCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLightingCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chtHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbOutsideAirHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSkinHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPlugHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPeopleHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLightingHeating, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPieChartCooling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbPieChartHeating, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUploadWeatherTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents nudInflation As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents nudUtility As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPiCost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudPdCost As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents nudTotalSizeOfChillers As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudQuantityOfChillers As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbxTypeOfChillers As System.Windows.Forms.ComboBox
    Friend WithEvents nudDeltaTHeating As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIasHeating As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudDeltaTCooling As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIasCooling As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudHeatingGPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSasHeating As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSasCooling As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCoolingGPM As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents lnkModifyCooling As System.Windows.Forms.LinkLabel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optConstantOA As System.Windows.Forms.RadioButton
    Friend WithEvents optVariableOA As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbxBuildingType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxCity As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkEnergyValue As System.Windows.Forms.LinkLabel
    Friend WithEvents pbPieChartCooling As System.Windows.Forms.PictureBox
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox
    Friend WithEvents txtDisclaimer As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label46 As Label
    Friend WithEvents pbOutsideAirCooling As PictureBox
    Friend WithEvents pbSkinCooling As PictureBox
    Friend WithEvents pbPlugCooling As PictureBox
    Friend WithEvents pbPeopleCooling As PictureBox
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
