<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.tcTab = New System.Windows.Forms.TabControl()
        Me.tpGeneral = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.cboEndSec = New System.Windows.Forms.NumericUpDown()
        Me.cboEndMin = New System.Windows.Forms.NumericUpDown()
        Me.cboEndHour = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboStartSec = New System.Windows.Forms.NumericUpDown()
        Me.cboStartMin = New System.Windows.Forms.NumericUpDown()
        Me.cboStartHour = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtNewBagBarcode = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkIncrementMode = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nmrTimeSpan = New System.Windows.Forms.NumericUpDown()
        Me.nmrIntervalTimer = New System.Windows.Forms.NumericUpDown()
        Me.lblLastSync = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.tpScanner = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gbScannerTest = New System.Windows.Forms.GroupBox()
        Me.lblScannerError = New System.Windows.Forms.Label()
        Me.lblScannerCommandLabel = New System.Windows.Forms.Label()
        Me.btnScannerCommandSend = New System.Windows.Forms.Button()
        Me.cmbScannerTestCommand = New System.Windows.Forms.ComboBox()
        Me.btnScannerClose = New System.Windows.Forms.Button()
        Me.txtScannerBarcode = New System.Windows.Forms.TextBox()
        Me.lblScannerScannedBarcodeLabel = New System.Windows.Forms.Label()
        Me.btnScannerOpen = New System.Windows.Forms.Button()
        Me.gbScannerPortSettings = New System.Windows.Forms.GroupBox()
        Me.btnReloadPortScr1 = New System.Windows.Forms.Button()
        Me.lblComPortLabel = New System.Windows.Forms.Label()
        Me.cmbScannerFlowControl = New System.Windows.Forms.ComboBox()
        Me.cmbScannerComPort1 = New System.Windows.Forms.ComboBox()
        Me.lblScannerFlowControlLabel = New System.Windows.Forms.Label()
        Me.lblScannerBaudRateLabel = New System.Windows.Forms.Label()
        Me.cmbScannerParity = New System.Windows.Forms.ComboBox()
        Me.cmbScannerBaudRate = New System.Windows.Forms.ComboBox()
        Me.lblScannerParityLabel = New System.Windows.Forms.Label()
        Me.lblScannerDataBitsLabel = New System.Windows.Forms.Label()
        Me.cmbScannerStopBits = New System.Windows.Forms.ComboBox()
        Me.cmbScannerDataBits = New System.Windows.Forms.ComboBox()
        Me.lblScannerStopBitsLabel = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnReloadPrinterValtatiaLabel = New System.Windows.Forms.Button()
        Me.btnReloadPrinterCMSPickSlip = New System.Windows.Forms.Button()
        Me.btnReloadPrinterDeliveryReport = New System.Windows.Forms.Button()
        Me.cmbPrinterValtatiaLabelName = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbPrinterCMSPickSlipName = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbPrinterDeliveryReportName = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tpDatabase = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.butDatabaseTestPicking = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtDatabasePasswordPicking = New System.Windows.Forms.TextBox()
        Me.cmbDatabaseServerPicking = New System.Windows.Forms.ComboBox()
        Me.txtDatabaseUsernamePicking = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbDatabaseDatastorePicking = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbConnection = New System.Windows.Forms.GroupBox()
        Me.butDatabaseTest = New System.Windows.Forms.Button()
        Me.lblDatabaseServerLabel = New System.Windows.Forms.Label()
        Me.txtDatabasePassword = New System.Windows.Forms.TextBox()
        Me.cmbDatabaseServer = New System.Windows.Forms.ComboBox()
        Me.txtDatabaseUsername = New System.Windows.Forms.TextBox()
        Me.lblDatabaseDatastoreLabel = New System.Windows.Forms.Label()
        Me.cmbDatabaseDatastore = New System.Windows.Forms.ComboBox()
        Me.lblDatabaseUsernameLabel = New System.Windows.Forms.Label()
        Me.lblDatabasePasswordLabel = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.printDocument = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtMachineID = New System.Windows.Forms.TextBox()
        Me.tcTab.SuspendLayout()
        Me.tpGeneral.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.cboEndSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEndMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEndHour, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStartSec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStartMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStartHour, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nmrTimeSpan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmrIntervalTimer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpScanner.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.gbScannerTest.SuspendLayout()
        Me.gbScannerPortSettings.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.tpDatabase.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.gbConnection.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tcTab
        '
        Me.tcTab.Controls.Add(Me.tpGeneral)
        Me.tcTab.Controls.Add(Me.tpScanner)
        Me.tcTab.Controls.Add(Me.tpDatabase)
        Me.tcTab.Location = New System.Drawing.Point(12, 12)
        Me.tcTab.Name = "tcTab"
        Me.tcTab.SelectedIndex = 0
        Me.tcTab.Size = New System.Drawing.Size(919, 490)
        Me.tcTab.TabIndex = 7
        '
        'tpGeneral
        '
        Me.tpGeneral.Controls.Add(Me.GroupBox2)
        Me.tpGeneral.Controls.Add(Me.GroupBox7)
        Me.tpGeneral.Controls.Add(Me.GroupBox6)
        Me.tpGeneral.Controls.Add(Me.GroupBox4)
        Me.tpGeneral.Location = New System.Drawing.Point(4, 33)
        Me.tpGeneral.Name = "tpGeneral"
        Me.tpGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tpGeneral.Size = New System.Drawing.Size(911, 453)
        Me.tpGeneral.TabIndex = 3
        Me.tpGeneral.Text = "General"
        Me.tpGeneral.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.cboEndSec)
        Me.GroupBox7.Controls.Add(Me.cboEndMin)
        Me.GroupBox7.Controls.Add(Me.cboEndHour)
        Me.GroupBox7.Controls.Add(Me.Label26)
        Me.GroupBox7.Controls.Add(Me.Label27)
        Me.GroupBox7.Controls.Add(Me.Label24)
        Me.GroupBox7.Controls.Add(Me.cboStartSec)
        Me.GroupBox7.Controls.Add(Me.cboStartMin)
        Me.GroupBox7.Controls.Add(Me.cboStartHour)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Controls.Add(Me.Label25)
        Me.GroupBox7.Location = New System.Drawing.Point(9, 343)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(896, 69)
        Me.GroupBox7.TabIndex = 16
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Default Lock Down Time"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(721, 31)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 20)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = ":"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(653, 31)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 20)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = ":"
        '
        'cboEndSec
        '
        Me.cboEndSec.Location = New System.Drawing.Point(739, 28)
        Me.cboEndSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.cboEndSec.Name = "cboEndSec"
        Me.cboEndSec.Size = New System.Drawing.Size(47, 29)
        Me.cboEndSec.TabIndex = 24
        '
        'cboEndMin
        '
        Me.cboEndMin.Location = New System.Drawing.Point(669, 28)
        Me.cboEndMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.cboEndMin.Name = "cboEndMin"
        Me.cboEndMin.Size = New System.Drawing.Size(49, 29)
        Me.cboEndMin.TabIndex = 25
        '
        'cboEndHour
        '
        Me.cboEndHour.Location = New System.Drawing.Point(597, 28)
        Me.cboEndHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.cboEndHour.Name = "cboEndHour"
        Me.cboEndHour.Size = New System.Drawing.Size(52, 29)
        Me.cboEndHour.TabIndex = 23
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Gray
        Me.Label26.Location = New System.Drawing.Point(795, 33)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(87, 20)
        Me.Label26.TabIndex = 22
        Me.Label26.Text = "(hh:mm:ss)"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(484, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 24)
        Me.Label27.TabIndex = 21
        Me.Label27.Text = "End Time:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(210, 31)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 20)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = ":"
        '
        'cboStartSec
        '
        Me.cboStartSec.Location = New System.Drawing.Point(297, 28)
        Me.cboStartSec.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.cboStartSec.Name = "cboStartSec"
        Me.cboStartSec.Size = New System.Drawing.Size(51, 29)
        Me.cboStartSec.TabIndex = 18
        '
        'cboStartMin
        '
        Me.cboStartMin.Location = New System.Drawing.Point(226, 28)
        Me.cboStartMin.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.cboStartMin.Name = "cboStartMin"
        Me.cboStartMin.Size = New System.Drawing.Size(49, 29)
        Me.cboStartMin.TabIndex = 18
        '
        'cboStartHour
        '
        Me.cboStartHour.Location = New System.Drawing.Point(154, 28)
        Me.cboStartHour.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.cboStartHour.Name = "cboStartHour"
        Me.cboStartHour.Size = New System.Drawing.Size(52, 29)
        Me.cboStartHour.TabIndex = 17
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Gray
        Me.Label23.Location = New System.Drawing.Point(354, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 20)
        Me.Label23.TabIndex = 16
        Me.Label23.Text = "(hh:mm:ss)"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 32)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(99, 24)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "Start Time:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(279, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 20)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = ":"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtNewBagBarcode)
        Me.GroupBox6.Controls.Add(Me.Label21)
        Me.GroupBox6.Location = New System.Drawing.Point(9, 268)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(896, 69)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Barcode Setting"
        '
        'txtNewBagBarcode
        '
        Me.txtNewBagBarcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewBagBarcode.Location = New System.Drawing.Point(154, 24)
        Me.txtNewBagBarcode.Name = "txtNewBagBarcode"
        Me.txtNewBagBarcode.Size = New System.Drawing.Size(306, 29)
        Me.txtNewBagBarcode.TabIndex = 11
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 27)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(113, 24)
        Me.Label21.TabIndex = 6
        Me.Label21.Text = "End of  Bag:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.chkIncrementMode)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.nmrTimeSpan)
        Me.GroupBox4.Controls.Add(Me.nmrIntervalTimer)
        Me.GroupBox4.Controls.Add(Me.lblLastSync)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(899, 188)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Database Synchronization"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(211, 147)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(436, 20)
        Me.Label18.TabIndex = 15
        Me.Label18.Text = "(If checked, only synchronize data from the last sync to now) "
        '
        'chkIncrementMode
        '
        Me.chkIncrementMode.AutoSize = True
        Me.chkIncrementMode.Checked = True
        Me.chkIncrementMode.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncrementMode.Location = New System.Drawing.Point(6, 143)
        Me.chkIncrementMode.Name = "chkIncrementMode"
        Me.chkIncrementMode.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkIncrementMode.Size = New System.Drawing.Size(161, 28)
        Me.chkIncrementMode.TabIndex = 14
        Me.chkIncrementMode.Text = "Incement Mode"
        Me.chkIncrementMode.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(211, 110)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(674, 20)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "(In months, e.g., set it to 6 to indicate the data will be synchronized from last" & _
            " 6 months to now.) "
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(211, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(632, 20)
        Me.Label15.TabIndex = 13
        Me.Label15.Text = "(In hours, e.g., set it to 2 to indicate the data' synchronization will be repeate" & _
            "d in 2 hours.)"
        '
        'nmrTimeSpan
        '
        Me.nmrTimeSpan.Location = New System.Drawing.Point(154, 105)
        Me.nmrTimeSpan.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmrTimeSpan.Name = "nmrTimeSpan"
        Me.nmrTimeSpan.Size = New System.Drawing.Size(52, 29)
        Me.nmrTimeSpan.TabIndex = 12
        Me.nmrTimeSpan.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nmrIntervalTimer
        '
        Me.nmrIntervalTimer.Location = New System.Drawing.Point(154, 64)
        Me.nmrIntervalTimer.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmrIntervalTimer.Name = "nmrIntervalTimer"
        Me.nmrIntervalTimer.Size = New System.Drawing.Size(52, 29)
        Me.nmrIntervalTimer.TabIndex = 12
        Me.nmrIntervalTimer.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblLastSync
        '
        Me.lblLastSync.AutoSize = True
        Me.lblLastSync.Location = New System.Drawing.Point(150, 31)
        Me.lblLastSync.Name = "lblLastSync"
        Me.lblLastSync.Size = New System.Drawing.Size(76, 24)
        Me.lblLastSync.TabIndex = 5
        Me.lblLastSync.Text = "Nothing"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 31)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(95, 24)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Last Sync:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 69)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 24)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Interval Timer:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 107)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 24)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Time Span:"
        '
        'tpScanner
        '
        Me.tpScanner.Controls.Add(Me.SplitContainer1)
        Me.tpScanner.Location = New System.Drawing.Point(4, 33)
        Me.tpScanner.Name = "tpScanner"
        Me.tpScanner.Padding = New System.Windows.Forms.Padding(3)
        Me.tpScanner.Size = New System.Drawing.Size(911, 453)
        Me.tpScanner.TabIndex = 0
        Me.tpScanner.Text = "Devices"
        Me.tpScanner.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.IsSplitterFixed = True
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbScannerTest)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gbScannerPortSettings)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(905, 447)
        Me.SplitContainer1.SplitterDistance = 455
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 0
        '
        'gbScannerTest
        '
        Me.gbScannerTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbScannerTest.Controls.Add(Me.lblScannerError)
        Me.gbScannerTest.Controls.Add(Me.lblScannerCommandLabel)
        Me.gbScannerTest.Controls.Add(Me.btnScannerCommandSend)
        Me.gbScannerTest.Controls.Add(Me.cmbScannerTestCommand)
        Me.gbScannerTest.Controls.Add(Me.btnScannerClose)
        Me.gbScannerTest.Controls.Add(Me.txtScannerBarcode)
        Me.gbScannerTest.Controls.Add(Me.lblScannerScannedBarcodeLabel)
        Me.gbScannerTest.Controls.Add(Me.btnScannerOpen)
        Me.gbScannerTest.Location = New System.Drawing.Point(7, 282)
        Me.gbScannerTest.Name = "gbScannerTest"
        Me.gbScannerTest.Size = New System.Drawing.Size(442, 152)
        Me.gbScannerTest.TabIndex = 31
        Me.gbScannerTest.TabStop = False
        Me.gbScannerTest.Text = "Test"
        '
        'lblScannerError
        '
        Me.lblScannerError.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblScannerError.ForeColor = System.Drawing.Color.Red
        Me.lblScannerError.Location = New System.Drawing.Point(208, 25)
        Me.lblScannerError.Name = "lblScannerError"
        Me.lblScannerError.Size = New System.Drawing.Size(228, 49)
        Me.lblScannerError.TabIndex = 10
        '
        'lblScannerCommandLabel
        '
        Me.lblScannerCommandLabel.AutoSize = True
        Me.lblScannerCommandLabel.Location = New System.Drawing.Point(6, 115)
        Me.lblScannerCommandLabel.Name = "lblScannerCommandLabel"
        Me.lblScannerCommandLabel.Size = New System.Drawing.Size(103, 24)
        Me.lblScannerCommandLabel.TabIndex = 9
        Me.lblScannerCommandLabel.Text = "Command:"
        '
        'btnScannerCommandSend
        '
        Me.btnScannerCommandSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnScannerCommandSend.Enabled = False
        Me.btnScannerCommandSend.Location = New System.Drawing.Point(355, 112)
        Me.btnScannerCommandSend.Name = "btnScannerCommandSend"
        Me.btnScannerCommandSend.Size = New System.Drawing.Size(81, 32)
        Me.btnScannerCommandSend.TabIndex = 8
        Me.btnScannerCommandSend.Text = "Se&nd"
        Me.btnScannerCommandSend.UseVisualStyleBackColor = True
        '
        'cmbScannerTestCommand
        '
        Me.cmbScannerTestCommand.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerTestCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerTestCommand.Enabled = False
        Me.cmbScannerTestCommand.FormattingEnabled = True
        Me.cmbScannerTestCommand.Items.AddRange(New Object() {"EnableScanner", "DisableScanner"})
        Me.cmbScannerTestCommand.Location = New System.Drawing.Point(178, 112)
        Me.cmbScannerTestCommand.Name = "cmbScannerTestCommand"
        Me.cmbScannerTestCommand.Size = New System.Drawing.Size(171, 32)
        Me.cmbScannerTestCommand.TabIndex = 7
        '
        'btnScannerClose
        '
        Me.btnScannerClose.Enabled = False
        Me.btnScannerClose.Location = New System.Drawing.Point(107, 28)
        Me.btnScannerClose.Name = "btnScannerClose"
        Me.btnScannerClose.Size = New System.Drawing.Size(95, 40)
        Me.btnScannerClose.TabIndex = 6
        Me.btnScannerClose.Text = "C&lose"
        Me.btnScannerClose.UseVisualStyleBackColor = True
        '
        'txtScannerBarcode
        '
        Me.txtScannerBarcode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScannerBarcode.Enabled = False
        Me.txtScannerBarcode.Location = New System.Drawing.Point(178, 77)
        Me.txtScannerBarcode.Name = "txtScannerBarcode"
        Me.txtScannerBarcode.Size = New System.Drawing.Size(258, 29)
        Me.txtScannerBarcode.TabIndex = 5
        '
        'lblScannerScannedBarcodeLabel
        '
        Me.lblScannerScannedBarcodeLabel.AutoSize = True
        Me.lblScannerScannedBarcodeLabel.Location = New System.Drawing.Point(6, 77)
        Me.lblScannerScannedBarcodeLabel.Name = "lblScannerScannedBarcodeLabel"
        Me.lblScannerScannedBarcodeLabel.Size = New System.Drawing.Size(166, 24)
        Me.lblScannerScannedBarcodeLabel.TabIndex = 4
        Me.lblScannerScannedBarcodeLabel.Text = "Scanned barcode:"
        '
        'btnScannerOpen
        '
        Me.btnScannerOpen.Location = New System.Drawing.Point(6, 28)
        Me.btnScannerOpen.Name = "btnScannerOpen"
        Me.btnScannerOpen.Size = New System.Drawing.Size(95, 40)
        Me.btnScannerOpen.TabIndex = 3
        Me.btnScannerOpen.Text = "&Open"
        Me.btnScannerOpen.UseVisualStyleBackColor = True
        '
        'gbScannerPortSettings
        '
        Me.gbScannerPortSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbScannerPortSettings.Controls.Add(Me.btnReloadPortScr1)
        Me.gbScannerPortSettings.Controls.Add(Me.lblComPortLabel)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerFlowControl)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerComPort1)
        Me.gbScannerPortSettings.Controls.Add(Me.lblScannerFlowControlLabel)
        Me.gbScannerPortSettings.Controls.Add(Me.lblScannerBaudRateLabel)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerParity)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerBaudRate)
        Me.gbScannerPortSettings.Controls.Add(Me.lblScannerParityLabel)
        Me.gbScannerPortSettings.Controls.Add(Me.lblScannerDataBitsLabel)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerStopBits)
        Me.gbScannerPortSettings.Controls.Add(Me.cmbScannerDataBits)
        Me.gbScannerPortSettings.Controls.Add(Me.lblScannerStopBitsLabel)
        Me.gbScannerPortSettings.Location = New System.Drawing.Point(7, 12)
        Me.gbScannerPortSettings.Name = "gbScannerPortSettings"
        Me.gbScannerPortSettings.Size = New System.Drawing.Size(442, 257)
        Me.gbScannerPortSettings.TabIndex = 30
        Me.gbScannerPortSettings.TabStop = False
        Me.gbScannerPortSettings.Text = "Scanner Port Settings"
        '
        'btnReloadPortScr1
        '
        Me.btnReloadPortScr1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReloadPortScr1.Location = New System.Drawing.Point(355, 28)
        Me.btnReloadPortScr1.Name = "btnReloadPortScr1"
        Me.btnReloadPortScr1.Size = New System.Drawing.Size(81, 32)
        Me.btnReloadPortScr1.TabIndex = 24
        Me.btnReloadPortScr1.Text = "Reload"
        Me.btnReloadPortScr1.UseVisualStyleBackColor = True
        '
        'lblComPortLabel
        '
        Me.lblComPortLabel.AutoSize = True
        Me.lblComPortLabel.Location = New System.Drawing.Point(6, 31)
        Me.lblComPortLabel.Name = "lblComPortLabel"
        Me.lblComPortLabel.Size = New System.Drawing.Size(48, 24)
        Me.lblComPortLabel.TabIndex = 12
        Me.lblComPortLabel.Text = "Port:"
        '
        'cmbScannerFlowControl
        '
        Me.cmbScannerFlowControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerFlowControl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerFlowControl.Enabled = False
        Me.cmbScannerFlowControl.FormattingEnabled = True
        Me.cmbScannerFlowControl.Items.AddRange(New Object() {"None", "XOnXOff", "RTS", "XOnXOff_RTS", "DTR", "XOnXOff_DTR", "RTS_DTR", "XOnXOff_RTS_DTR"})
        Me.cmbScannerFlowControl.Location = New System.Drawing.Point(130, 218)
        Me.cmbScannerFlowControl.Name = "cmbScannerFlowControl"
        Me.cmbScannerFlowControl.Size = New System.Drawing.Size(306, 32)
        Me.cmbScannerFlowControl.TabIndex = 23
        '
        'cmbScannerComPort1
        '
        Me.cmbScannerComPort1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerComPort1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerComPort1.FormattingEnabled = True
        Me.cmbScannerComPort1.Location = New System.Drawing.Point(130, 28)
        Me.cmbScannerComPort1.Name = "cmbScannerComPort1"
        Me.cmbScannerComPort1.Size = New System.Drawing.Size(219, 32)
        Me.cmbScannerComPort1.TabIndex = 13
        '
        'lblScannerFlowControlLabel
        '
        Me.lblScannerFlowControlLabel.AutoSize = True
        Me.lblScannerFlowControlLabel.Location = New System.Drawing.Point(6, 221)
        Me.lblScannerFlowControlLabel.Name = "lblScannerFlowControlLabel"
        Me.lblScannerFlowControlLabel.Size = New System.Drawing.Size(118, 24)
        Me.lblScannerFlowControlLabel.TabIndex = 22
        Me.lblScannerFlowControlLabel.Text = "Flow control:"
        '
        'lblScannerBaudRateLabel
        '
        Me.lblScannerBaudRateLabel.AutoSize = True
        Me.lblScannerBaudRateLabel.Location = New System.Drawing.Point(6, 69)
        Me.lblScannerBaudRateLabel.Name = "lblScannerBaudRateLabel"
        Me.lblScannerBaudRateLabel.Size = New System.Drawing.Size(95, 24)
        Me.lblScannerBaudRateLabel.TabIndex = 14
        Me.lblScannerBaudRateLabel.Text = "Baud rate:"
        '
        'cmbScannerParity
        '
        Me.cmbScannerParity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerParity.Enabled = False
        Me.cmbScannerParity.FormattingEnabled = True
        Me.cmbScannerParity.Items.AddRange(New Object() {"None", "Odd", "Even", "Mark", "Space"})
        Me.cmbScannerParity.Location = New System.Drawing.Point(130, 180)
        Me.cmbScannerParity.Name = "cmbScannerParity"
        Me.cmbScannerParity.Size = New System.Drawing.Size(306, 32)
        Me.cmbScannerParity.TabIndex = 21
        '
        'cmbScannerBaudRate
        '
        Me.cmbScannerBaudRate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerBaudRate.Enabled = False
        Me.cmbScannerBaudRate.FormattingEnabled = True
        Me.cmbScannerBaudRate.Items.AddRange(New Object() {"110", "300", "600", "1200", "2400", "4800", "9600", "14400", "19200", "28800", "38400", "56000", "57600", "115200"})
        Me.cmbScannerBaudRate.Location = New System.Drawing.Point(130, 66)
        Me.cmbScannerBaudRate.Name = "cmbScannerBaudRate"
        Me.cmbScannerBaudRate.Size = New System.Drawing.Size(306, 32)
        Me.cmbScannerBaudRate.TabIndex = 15
        '
        'lblScannerParityLabel
        '
        Me.lblScannerParityLabel.AutoSize = True
        Me.lblScannerParityLabel.Location = New System.Drawing.Point(6, 183)
        Me.lblScannerParityLabel.Name = "lblScannerParityLabel"
        Me.lblScannerParityLabel.Size = New System.Drawing.Size(60, 24)
        Me.lblScannerParityLabel.TabIndex = 20
        Me.lblScannerParityLabel.Text = "Parity:"
        '
        'lblScannerDataBitsLabel
        '
        Me.lblScannerDataBitsLabel.AutoSize = True
        Me.lblScannerDataBitsLabel.Location = New System.Drawing.Point(6, 107)
        Me.lblScannerDataBitsLabel.Name = "lblScannerDataBitsLabel"
        Me.lblScannerDataBitsLabel.Size = New System.Drawing.Size(85, 24)
        Me.lblScannerDataBitsLabel.TabIndex = 16
        Me.lblScannerDataBitsLabel.Text = "Data bits:"
        '
        'cmbScannerStopBits
        '
        Me.cmbScannerStopBits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerStopBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerStopBits.Enabled = False
        Me.cmbScannerStopBits.FormattingEnabled = True
        Me.cmbScannerStopBits.Items.AddRange(New Object() {"None", "One", "Two", "OnePointFive"})
        Me.cmbScannerStopBits.Location = New System.Drawing.Point(130, 142)
        Me.cmbScannerStopBits.Name = "cmbScannerStopBits"
        Me.cmbScannerStopBits.Size = New System.Drawing.Size(306, 32)
        Me.cmbScannerStopBits.TabIndex = 19
        '
        'cmbScannerDataBits
        '
        Me.cmbScannerDataBits.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbScannerDataBits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbScannerDataBits.Enabled = False
        Me.cmbScannerDataBits.FormattingEnabled = True
        Me.cmbScannerDataBits.Items.AddRange(New Object() {"5", "6", "7", "8"})
        Me.cmbScannerDataBits.Location = New System.Drawing.Point(130, 104)
        Me.cmbScannerDataBits.Name = "cmbScannerDataBits"
        Me.cmbScannerDataBits.Size = New System.Drawing.Size(306, 32)
        Me.cmbScannerDataBits.TabIndex = 17
        '
        'lblScannerStopBitsLabel
        '
        Me.lblScannerStopBitsLabel.AutoSize = True
        Me.lblScannerStopBitsLabel.Location = New System.Drawing.Point(6, 145)
        Me.lblScannerStopBitsLabel.Name = "lblScannerStopBitsLabel"
        Me.lblScannerStopBitsLabel.Size = New System.Drawing.Size(86, 24)
        Me.lblScannerStopBitsLabel.TabIndex = 18
        Me.lblScannerStopBitsLabel.Text = "Stop bits:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnReloadPrinterValtatiaLabel)
        Me.GroupBox1.Controls.Add(Me.btnReloadPrinterCMSPickSlip)
        Me.GroupBox1.Controls.Add(Me.btnReloadPrinterDeliveryReport)
        Me.GroupBox1.Controls.Add(Me.cmbPrinterValtatiaLabelName)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbPrinterCMSPickSlipName)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbPrinterDeliveryReportName)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(446, 432)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Printers Settings"
        '
        'btnReloadPrinterValtatiaLabel
        '
        Me.btnReloadPrinterValtatiaLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReloadPrinterValtatiaLabel.Location = New System.Drawing.Point(359, 217)
        Me.btnReloadPrinterValtatiaLabel.Name = "btnReloadPrinterValtatiaLabel"
        Me.btnReloadPrinterValtatiaLabel.Size = New System.Drawing.Size(81, 32)
        Me.btnReloadPrinterValtatiaLabel.TabIndex = 28
        Me.btnReloadPrinterValtatiaLabel.Text = "Reload"
        Me.btnReloadPrinterValtatiaLabel.UseVisualStyleBackColor = True
        '
        'btnReloadPrinterCMSPickSlip
        '
        Me.btnReloadPrinterCMSPickSlip.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReloadPrinterCMSPickSlip.Location = New System.Drawing.Point(359, 141)
        Me.btnReloadPrinterCMSPickSlip.Name = "btnReloadPrinterCMSPickSlip"
        Me.btnReloadPrinterCMSPickSlip.Size = New System.Drawing.Size(81, 32)
        Me.btnReloadPrinterCMSPickSlip.TabIndex = 28
        Me.btnReloadPrinterCMSPickSlip.Text = "Reload"
        Me.btnReloadPrinterCMSPickSlip.UseVisualStyleBackColor = True
        '
        'btnReloadPrinterDeliveryReport
        '
        Me.btnReloadPrinterDeliveryReport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReloadPrinterDeliveryReport.Location = New System.Drawing.Point(359, 65)
        Me.btnReloadPrinterDeliveryReport.Name = "btnReloadPrinterDeliveryReport"
        Me.btnReloadPrinterDeliveryReport.Size = New System.Drawing.Size(81, 32)
        Me.btnReloadPrinterDeliveryReport.TabIndex = 28
        Me.btnReloadPrinterDeliveryReport.Text = "Reload"
        Me.btnReloadPrinterDeliveryReport.UseVisualStyleBackColor = True
        '
        'cmbPrinterValtatiaLabelName
        '
        Me.cmbPrinterValtatiaLabelName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrinterValtatiaLabelName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinterValtatiaLabelName.FormattingEnabled = True
        Me.cmbPrinterValtatiaLabelName.Items.AddRange(New Object() {"None", "XOnXOff", "RTS", "XOnXOff_RTS", "DTR", "XOnXOff_DTR", "RTS_DTR", "XOnXOff_RTS_DTR"})
        Me.cmbPrinterValtatiaLabelName.Location = New System.Drawing.Point(10, 218)
        Me.cmbPrinterValtatiaLabelName.Name = "cmbPrinterValtatiaLabelName"
        Me.cmbPrinterValtatiaLabelName.Size = New System.Drawing.Size(343, 32)
        Me.cmbPrinterValtatiaLabelName.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 183)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(186, 24)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Valtatia Label Printer:"
        '
        'cmbPrinterCMSPickSlipName
        '
        Me.cmbPrinterCMSPickSlipName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrinterCMSPickSlipName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinterCMSPickSlipName.FormattingEnabled = True
        Me.cmbPrinterCMSPickSlipName.Items.AddRange(New Object() {"None", "XOnXOff", "RTS", "XOnXOff_RTS", "DTR", "XOnXOff_DTR", "RTS_DTR", "XOnXOff_RTS_DTR"})
        Me.cmbPrinterCMSPickSlipName.Location = New System.Drawing.Point(10, 142)
        Me.cmbPrinterCMSPickSlipName.Name = "cmbPrinterCMSPickSlipName"
        Me.cmbPrinterCMSPickSlipName.Size = New System.Drawing.Size(343, 32)
        Me.cmbPrinterCMSPickSlipName.TabIndex = 27
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 24)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "CMS Pick Slip Printer:"
        '
        'cmbPrinterDeliveryReportName
        '
        Me.cmbPrinterDeliveryReportName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPrinterDeliveryReportName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinterDeliveryReportName.FormattingEnabled = True
        Me.cmbPrinterDeliveryReportName.Items.AddRange(New Object() {"None", "XOnXOff", "RTS", "XOnXOff_RTS", "DTR", "XOnXOff_DTR", "RTS_DTR", "XOnXOff_RTS_DTR"})
        Me.cmbPrinterDeliveryReportName.Location = New System.Drawing.Point(10, 66)
        Me.cmbPrinterDeliveryReportName.Name = "cmbPrinterDeliveryReportName"
        Me.cmbPrinterDeliveryReportName.Size = New System.Drawing.Size(343, 32)
        Me.cmbPrinterDeliveryReportName.TabIndex = 27
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(244, 24)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "Delivery Print Report Printer:"
        '
        'tpDatabase
        '
        Me.tpDatabase.Controls.Add(Me.GroupBox3)
        Me.tpDatabase.Controls.Add(Me.gbConnection)
        Me.tpDatabase.Location = New System.Drawing.Point(4, 33)
        Me.tpDatabase.Name = "tpDatabase"
        Me.tpDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me.tpDatabase.Size = New System.Drawing.Size(911, 453)
        Me.tpDatabase.TabIndex = 2
        Me.tpDatabase.Text = "Database"
        Me.tpDatabase.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.butDatabaseTestPicking)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.txtDatabasePasswordPicking)
        Me.GroupBox3.Controls.Add(Me.cmbDatabaseServerPicking)
        Me.GroupBox3.Controls.Add(Me.txtDatabaseUsernamePicking)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.cmbDatabaseDatastorePicking)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 229)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(899, 221)
        Me.GroupBox3.TabIndex = 12
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Order Picking database"
        '
        'butDatabaseTestPicking
        '
        Me.butDatabaseTestPicking.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDatabaseTestPicking.Location = New System.Drawing.Point(693, 174)
        Me.butDatabaseTestPicking.Name = "butDatabaseTestPicking"
        Me.butDatabaseTestPicking.Size = New System.Drawing.Size(200, 40)
        Me.butDatabaseTestPicking.TabIndex = 12
        Me.butDatabaseTestPicking.Text = "&Test Connection"
        Me.butDatabaseTestPicking.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 24)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Server:"
        '
        'txtDatabasePasswordPicking
        '
        Me.txtDatabasePasswordPicking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabasePasswordPicking.Location = New System.Drawing.Point(114, 101)
        Me.txtDatabasePasswordPicking.Name = "txtDatabasePasswordPicking"
        Me.txtDatabasePasswordPicking.Size = New System.Drawing.Size(779, 29)
        Me.txtDatabasePasswordPicking.TabIndex = 11
        Me.txtDatabasePasswordPicking.UseSystemPasswordChar = True
        '
        'cmbDatabaseServerPicking
        '
        Me.cmbDatabaseServerPicking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatabaseServerPicking.FormattingEnabled = True
        Me.cmbDatabaseServerPicking.Location = New System.Drawing.Point(114, 28)
        Me.cmbDatabaseServerPicking.Name = "cmbDatabaseServerPicking"
        Me.cmbDatabaseServerPicking.Size = New System.Drawing.Size(779, 32)
        Me.cmbDatabaseServerPicking.TabIndex = 4
        '
        'txtDatabaseUsernamePicking
        '
        Me.txtDatabaseUsernamePicking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabaseUsernamePicking.Location = New System.Drawing.Point(114, 66)
        Me.txtDatabaseUsernamePicking.Name = "txtDatabaseUsernamePicking"
        Me.txtDatabaseUsernamePicking.Size = New System.Drawing.Size(779, 29)
        Me.txtDatabaseUsernamePicking.TabIndex = 10
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 139)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(93, 24)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Datastore:"
        '
        'cmbDatabaseDatastorePicking
        '
        Me.cmbDatabaseDatastorePicking.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatabaseDatastorePicking.FormattingEnabled = True
        Me.cmbDatabaseDatastorePicking.Location = New System.Drawing.Point(114, 136)
        Me.cmbDatabaseDatastorePicking.Name = "cmbDatabaseDatastorePicking"
        Me.cmbDatabaseDatastorePicking.Size = New System.Drawing.Size(779, 32)
        Me.cmbDatabaseDatastorePicking.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 69)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 24)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Username:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(97, 24)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "Password:"
        '
        'gbConnection
        '
        Me.gbConnection.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbConnection.Controls.Add(Me.butDatabaseTest)
        Me.gbConnection.Controls.Add(Me.lblDatabaseServerLabel)
        Me.gbConnection.Controls.Add(Me.txtDatabasePassword)
        Me.gbConnection.Controls.Add(Me.cmbDatabaseServer)
        Me.gbConnection.Controls.Add(Me.txtDatabaseUsername)
        Me.gbConnection.Controls.Add(Me.lblDatabaseDatastoreLabel)
        Me.gbConnection.Controls.Add(Me.cmbDatabaseDatastore)
        Me.gbConnection.Controls.Add(Me.lblDatabaseUsernameLabel)
        Me.gbConnection.Controls.Add(Me.lblDatabasePasswordLabel)
        Me.gbConnection.Location = New System.Drawing.Point(6, 6)
        Me.gbConnection.Name = "gbConnection"
        Me.gbConnection.Size = New System.Drawing.Size(899, 221)
        Me.gbConnection.TabIndex = 12
        Me.gbConnection.TabStop = False
        Me.gbConnection.Text = "Syrovan CMS Database"
        '
        'butDatabaseTest
        '
        Me.butDatabaseTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butDatabaseTest.Location = New System.Drawing.Point(693, 174)
        Me.butDatabaseTest.Name = "butDatabaseTest"
        Me.butDatabaseTest.Size = New System.Drawing.Size(200, 40)
        Me.butDatabaseTest.TabIndex = 12
        Me.butDatabaseTest.Text = "&Test Connection"
        Me.butDatabaseTest.UseVisualStyleBackColor = True
        '
        'lblDatabaseServerLabel
        '
        Me.lblDatabaseServerLabel.AutoSize = True
        Me.lblDatabaseServerLabel.Location = New System.Drawing.Point(6, 31)
        Me.lblDatabaseServerLabel.Name = "lblDatabaseServerLabel"
        Me.lblDatabaseServerLabel.Size = New System.Drawing.Size(70, 24)
        Me.lblDatabaseServerLabel.TabIndex = 5
        Me.lblDatabaseServerLabel.Text = "Server:"
        '
        'txtDatabasePassword
        '
        Me.txtDatabasePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabasePassword.Location = New System.Drawing.Point(114, 101)
        Me.txtDatabasePassword.Name = "txtDatabasePassword"
        Me.txtDatabasePassword.Size = New System.Drawing.Size(779, 29)
        Me.txtDatabasePassword.TabIndex = 11
        Me.txtDatabasePassword.UseSystemPasswordChar = True
        '
        'cmbDatabaseServer
        '
        Me.cmbDatabaseServer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatabaseServer.FormattingEnabled = True
        Me.cmbDatabaseServer.Location = New System.Drawing.Point(114, 28)
        Me.cmbDatabaseServer.Name = "cmbDatabaseServer"
        Me.cmbDatabaseServer.Size = New System.Drawing.Size(779, 32)
        Me.cmbDatabaseServer.TabIndex = 4
        '
        'txtDatabaseUsername
        '
        Me.txtDatabaseUsername.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDatabaseUsername.Location = New System.Drawing.Point(114, 66)
        Me.txtDatabaseUsername.Name = "txtDatabaseUsername"
        Me.txtDatabaseUsername.Size = New System.Drawing.Size(779, 29)
        Me.txtDatabaseUsername.TabIndex = 10
        '
        'lblDatabaseDatastoreLabel
        '
        Me.lblDatabaseDatastoreLabel.AutoSize = True
        Me.lblDatabaseDatastoreLabel.Location = New System.Drawing.Point(6, 139)
        Me.lblDatabaseDatastoreLabel.Name = "lblDatabaseDatastoreLabel"
        Me.lblDatabaseDatastoreLabel.Size = New System.Drawing.Size(93, 24)
        Me.lblDatabaseDatastoreLabel.TabIndex = 6
        Me.lblDatabaseDatastoreLabel.Text = "Datastore:"
        '
        'cmbDatabaseDatastore
        '
        Me.cmbDatabaseDatastore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbDatabaseDatastore.FormattingEnabled = True
        Me.cmbDatabaseDatastore.Location = New System.Drawing.Point(114, 136)
        Me.cmbDatabaseDatastore.Name = "cmbDatabaseDatastore"
        Me.cmbDatabaseDatastore.Size = New System.Drawing.Size(779, 32)
        Me.cmbDatabaseDatastore.TabIndex = 9
        '
        'lblDatabaseUsernameLabel
        '
        Me.lblDatabaseUsernameLabel.AutoSize = True
        Me.lblDatabaseUsernameLabel.Location = New System.Drawing.Point(6, 69)
        Me.lblDatabaseUsernameLabel.Name = "lblDatabaseUsernameLabel"
        Me.lblDatabaseUsernameLabel.Size = New System.Drawing.Size(102, 24)
        Me.lblDatabaseUsernameLabel.TabIndex = 7
        Me.lblDatabaseUsernameLabel.Text = "Username:"
        '
        'lblDatabasePasswordLabel
        '
        Me.lblDatabasePasswordLabel.AutoSize = True
        Me.lblDatabasePasswordLabel.Location = New System.Drawing.Point(6, 104)
        Me.lblDatabasePasswordLabel.Name = "lblDatabasePasswordLabel"
        Me.lblDatabasePasswordLabel.Size = New System.Drawing.Size(97, 24)
        Me.lblDatabasePasswordLabel.TabIndex = 8
        Me.lblDatabasePasswordLabel.Text = "Password:"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(715, 508)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(105, 40)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(826, 508)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(105, 40)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'printDocument
        '
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtMachineID)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 201)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(899, 68)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Pick Slip Machine ID"
        '
        'txtMachineID
        '
        Me.txtMachineID.Location = New System.Drawing.Point(157, 28)
        Me.txtMachineID.Name = "txtMachineID"
        Me.txtMachineID.Size = New System.Drawing.Size(306, 29)
        Me.txtMachineID.TabIndex = 0
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 24.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 556)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.tcTab)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cyrofen Order Picking - Settings"
        Me.tcTab.ResumeLayout(False)
        Me.tpGeneral.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.cboEndSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEndMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEndHour, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStartSec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStartMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStartHour, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nmrTimeSpan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmrIntervalTimer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpScanner.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.gbScannerTest.ResumeLayout(False)
        Me.gbScannerTest.PerformLayout()
        Me.gbScannerPortSettings.ResumeLayout(False)
        Me.gbScannerPortSettings.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.tpDatabase.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbConnection.ResumeLayout(False)
        Me.gbConnection.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tcTab As System.Windows.Forms.TabControl
    Friend WithEvents tpScanner As System.Windows.Forms.TabPage
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents gbScannerTest As System.Windows.Forms.GroupBox
    Friend WithEvents lblScannerError As System.Windows.Forms.Label
    Friend WithEvents lblScannerCommandLabel As System.Windows.Forms.Label
    Friend WithEvents btnScannerCommandSend As System.Windows.Forms.Button
    Friend WithEvents cmbScannerTestCommand As System.Windows.Forms.ComboBox
    Friend WithEvents btnScannerClose As System.Windows.Forms.Button
    Friend WithEvents txtScannerBarcode As System.Windows.Forms.TextBox
    Friend WithEvents lblScannerScannedBarcodeLabel As System.Windows.Forms.Label
    Friend WithEvents btnScannerOpen As System.Windows.Forms.Button
    Friend WithEvents gbScannerPortSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblComPortLabel As System.Windows.Forms.Label
    Friend WithEvents cmbScannerFlowControl As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScannerComPort1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblScannerFlowControlLabel As System.Windows.Forms.Label
    Friend WithEvents lblScannerBaudRateLabel As System.Windows.Forms.Label
    Friend WithEvents cmbScannerParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScannerBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents lblScannerParityLabel As System.Windows.Forms.Label
    Friend WithEvents lblScannerDataBitsLabel As System.Windows.Forms.Label
    Friend WithEvents cmbScannerStopBits As System.Windows.Forms.ComboBox
    Friend WithEvents cmbScannerDataBits As System.Windows.Forms.ComboBox
    Friend WithEvents lblScannerStopBitsLabel As System.Windows.Forms.Label
    Friend WithEvents tpDatabase As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents butDatabaseTestPicking As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtDatabasePasswordPicking As System.Windows.Forms.TextBox
    Friend WithEvents cmbDatabaseServerPicking As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatabaseUsernamePicking As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbDatabaseDatastorePicking As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents gbConnection As System.Windows.Forms.GroupBox
    Friend WithEvents butDatabaseTest As System.Windows.Forms.Button
    Friend WithEvents lblDatabaseServerLabel As System.Windows.Forms.Label
    Friend WithEvents txtDatabasePassword As System.Windows.Forms.TextBox
    Friend WithEvents cmbDatabaseServer As System.Windows.Forms.ComboBox
    Friend WithEvents txtDatabaseUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblDatabaseDatastoreLabel As System.Windows.Forms.Label
    Friend WithEvents cmbDatabaseDatastore As System.Windows.Forms.ComboBox
    Friend WithEvents lblDatabaseUsernameLabel As System.Windows.Forms.Label
    Friend WithEvents lblDatabasePasswordLabel As System.Windows.Forms.Label
    Friend WithEvents tpGeneral As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents cboEndSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboEndMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboEndHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cboStartSec As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboStartMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboStartHour As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNewBagBarcode As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkIncrementMode As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nmrTimeSpan As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmrIntervalTimer As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblLastSync As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents printDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents btnReloadPortScr1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReloadPrinterDeliveryReport As System.Windows.Forms.Button
    Friend WithEvents cmbPrinterDeliveryReportName As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnReloadPrinterValtatiaLabel As System.Windows.Forms.Button
    Friend WithEvents btnReloadPrinterCMSPickSlip As System.Windows.Forms.Button
    Friend WithEvents cmbPrinterValtatiaLabelName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbPrinterCMSPickSlipName As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMachineID As System.Windows.Forms.TextBox
End Class
