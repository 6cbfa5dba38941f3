' Provides a settings dialog that moves application settings between the shared g_AppSettings
' object and the form's controls, and lets the user test a serial scanner and two SQL Server
' connections before saving. On load, LoadSettings refills the port and printer lists and then
' selects or fills each control from g_AppSettings. On OK, SaveSettings copies the controls back,
' rebuilds both connection strings and asks g_AppSettings to persist itself. The scanner test
' keeps one scanner object in m_sScanner, and OpenScannerTest and CloseScannerTest enable and
' disable the test buttons to match whether that object exists. The database test buttons build a
' temporary connection string from the current fields and never change the stored settings.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing

''' <summary>
''' The only state the form keeps is m_sScanner. It is Nothing except between an open attempt and
''' the next CloseScannerTest, and its BarcodeScanned event is handled through WithEvents.
''' </summary>
Public Class frmSettings

    '---Objects
    Private WithEvents m_sScanner As clsScanner

#Region "Scanner Test"

    'Open the scanner
    Private Sub btnScannerOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScannerOpen.Click
        OpenScannerTest()
    End Sub

    'Close the scanner
    Private Sub btnScannerClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScannerClose.Click
        CloseScannerTest()
    End Sub

    'Open scanner test
    Private Sub OpenScannerTest()

        ' Every combo text is converted before the scanner is built. A non-numeric baud rate or
        ' data bits value, or a parity, stop bits or flow control name that Enum.Parse does not
        ' recognise, throws here and lands in the Catch.
        Try
            'Close the scanner object if it is open
            If m_sScanner IsNot Nothing Then
                ' Opening again while a scanner exists first closes and disposes the old one, so
                ' at most one port is held by this form.
                Call CloseScannerTest()
            End If

            'Create the scanner object
            m_sScanner = New clsScanner(cmbScannerComPort1.Text, CType(cmbScannerBaudRate.Text, Integer), CType([Enum]. _
                Parse(GetType(System.IO.Ports.Parity), cmbScannerParity.Text), System.IO.Ports.Parity), CType(cmbScannerDataBits.Text, _
                Integer), CType([Enum].Parse(GetType(System.IO.Ports.StopBits), cmbScannerStopBits.Text), System.IO.Ports.StopBits), _
                CType([Enum].Parse(GetType(mdlDeclarations.Handshake), cmbScannerFlowControl.Text), mdlDeclarations.Handshake))
            ' The buttons below change only after Open returns, so a failed open leaves the test
            ' controls disabled through the Catch path.
            m_sScanner.Open()

            'Change the state of the controls
            btnScannerOpen.Enabled = False
            btnScannerClose.Enabled = True
            cmbScannerTestCommand.Enabled = True
            btnScannerCommandSend.Enabled = True
        Catch ex As Exception
            'Show the error message
            MessageBox.Show(ex.Message)
            'Close the scanner if error happens during scanner opening
            Call CloseScannerTest()
        End Try

    End Sub

    'Close scanner test
    Private Sub CloseScannerTest()

        ' Close and Dispose sit in separate Try blocks so that a failure in Close still lets
        ' Dispose run, and the field is cleared in either case.
        Try
            'Close the scanner object
            If m_sScanner IsNot Nothing Then
                m_sScanner.Close()
            End If
        Catch ex As Exception
            'Show the error message
            MessageBox.Show(ex.Message)
        End Try

        ' Errors from Dispose are swallowed on purpose, so the reset of the field and buttons
        ' below always happens.
        Try
            'Dispose of the scanner object
            If m_sScanner IsNot Nothing Then
                m_sScanner.Dispose()
            End If
        Catch ex As Exception
            'Ignore any errors while attempting to dispose of the scanner
        End Try

        'Destroy the scanner object if it exists
        m_sScanner = Nothing

        'Change the state of the controls
        btnScannerOpen.Enabled = True
        btnScannerClose.Enabled = False
        cmbScannerTestCommand.Enabled = False
        btnScannerCommandSend.Enabled = False

    End Sub

#End Region

#Region "Save & Load Settings"
    ''' <summary>
    ''' Writes every control value into g_AppSettings in order and persists them only at the end. If
    ''' a conversion throws partway, the fields already assigned stay changed in memory but are not
    ''' saved.
    ''' </summary>
    Private Sub SaveSettings()

        Dim sqlConnStringBuilder As New SqlConnectionStringBuilder

        Try
            'Write information for the PickSlip
            g_AppSettings.PickslipMachineID = Me.txtMachineID.Text.Trim

            'Write information for from the 1st form of scanner
            g_AppSettings.ScannerComPort1 = cmbScannerComPort1.Text
            ' CType throws on text that is not a whole number, so an empty or typed-over baud rate
            ' or data bits combo aborts the save here.
            g_AppSettings.ScannerBaudRate1 = CType(cmbScannerBaudRate.Text, Integer)
            g_AppSettings.ScannerDataBits1 = CType(cmbScannerDataBits.Text, Integer)
            g_AppSettings.ScannerStopBits1 = cmbScannerStopBits.Text
            g_AppSettings.ScannerParity1 = cmbScannerParity.Text
            g_AppSettings.ScannerHandshake1 = cmbScannerFlowControl.Text

            'Write information about the Syrovan CMS database
            sqlConnStringBuilder.UserID = Me.txtDatabaseUsername.Text
            sqlConnStringBuilder.Password = Me.txtDatabasePassword.Text
            sqlConnStringBuilder.DataSource = Me.cmbDatabaseServer.Text
            sqlConnStringBuilder.InitialCatalog = Me.cmbDatabaseDatastore.Text
            ' The builder's ConnectionString is produced from the four keys set above, for example
            ' "Data Source=srv;Initial Catalog=db;User ID=u;Password=p".
            g_AppSettings.ConnectionString = sqlConnStringBuilder.ConnectionString
            ' The same string is also copied to a module-level variable, so it takes effect in
            ' memory before g_AppSettings.SaveSettings runs.
            gConnectionStringSyrovanCMS = sqlConnStringBuilder.ConnectionString

            'Write information about the OrderPickingDB database
            sqlConnStringBuilder = New SqlConnectionStringBuilder
            ' A fresh builder is used so that no key from the first database carries over into the
            ' order-picking connection string.
            sqlConnStringBuilder.UserID = Me.txtDatabaseUsernamePicking.Text
            sqlConnStringBuilder.Password = Me.txtDatabasePasswordPicking.Text
            sqlConnStringBuilder.DataSource = Me.cmbDatabaseServerPicking.Text
            sqlConnStringBuilder.InitialCatalog = Me.cmbDatabaseDatastorePicking.Text
            g_AppSettings.ConnectionStringOrderPicking = sqlConnStringBuilder.ConnectionString
            gConnectionStringValtatiaOrderPicking = sqlConnStringBuilder.ConnectionString

            'Write information about the Synchronizing
            g_AppSettings.SynchronizeIntervalTimer = Convert.ToInt32(nmrIntervalTimer.Value)
            ' Convert.ToInt32 on a Decimal rounds to the nearest integer with ties going to the
            ' even value, so 2.5 becomes 2 and 3.5 becomes 4.
            g_AppSettings.SynchronizeTimeSpan = Convert.ToInt32(nmrTimeSpan.Value)
            g_AppSettings.SynchronizeIncrementMode = chkIncrementMode.Checked

            'Write information about Printers
            g_AppSettings.DeliveryPrintReportPrinter = Me.cmbPrinterDeliveryReportName.Text
            g_AppSettings.PickslipPrinter = Me.cmbPrinterCMSPickSlipName.Text
            g_AppSettings.SealLabelPrinter = Me.cmbPrinterValtatiaLabelName.Text
            'Barcodes from Scanner
            g_AppSettings.BarcodeEndOfBag = Me.txtNewBagBarcode.Text.Trim

            'Write information about Time Lock Feature
            g_AppSettings.DefaultLockDownStartHour = cboStartHour.Value
            g_AppSettings.DefaultLockDownStartMin = cboStartMin.Value
            g_AppSettings.DefaultLockDownStartSec = cboStartSec.Value
            g_AppSettings.DefaultLockDownEndHour = cboEndHour.Value
            g_AppSettings.DefaultLockDownEndMin = cboEndMin.Value
            g_AppSettings.DefaultLockDownEndSec = cboEndSec.Value
        Catch ex As Exception
            ' Rethrowing skips the persist call below, and btnOK_Click shows the message.
            Throw ex
        End Try

        ' Reached only when every assignment above succeeded.
        g_AppSettings.SaveSettings()

    End Sub

    ''' <summary>
    ''' Fills the controls from g_AppSettings. The combos are repopulated first because
    ''' GetComboValueIndex can only find values among items that already exist.
    ''' </summary>
    Private Sub LoadSettings()

        Dim sqlConnStringBuilder As New SqlConnectionStringBuilder

        'Refill data for combo-boxes
        PopulateComboBoxes()

        Try
            'Write information for the PickSlip
            txtMachineID.Text = g_AppSettings.PickslipMachineID

            'Set up information for the 1st form of scanner
            cmbScannerComPort1.SelectedIndex = GetComboValueIndex(cmbScannerComPort1, g_AppSettings.ScannerComPort1)
            ' A saved value that is not in the list gives -1, which leaves the combo with no
            ' selection instead of failing.
            cmbScannerBaudRate.SelectedIndex = GetComboValueIndex(cmbScannerBaudRate, g_AppSettings.ScannerBaudRate1)
            cmbScannerDataBits.SelectedIndex = GetComboValueIndex(cmbScannerDataBits, g_AppSettings.ScannerDataBits1)
            cmbScannerStopBits.SelectedIndex = GetComboValueIndex(cmbScannerStopBits, g_AppSettings.ScannerStopBits1)
            cmbScannerParity.SelectedIndex = GetComboValueIndex(cmbScannerParity, g_AppSettings.ScannerParity1)
            cmbScannerFlowControl.SelectedIndex = GetComboValueIndex(cmbScannerFlowControl, g_AppSettings.ScannerHandshake1)

            'Set up information about the CMS of the Syrovan database
            sqlConnStringBuilder.ConnectionString = g_AppSettings.ConnectionString
            ' Assigning ConnectionString replaces every key in the builder, and keys absent from
            ' the stored string read back as empty text.
            Me.txtDatabaseUsername.Text = sqlConnStringBuilder.UserID
            Me.txtDatabasePassword.Text = sqlConnStringBuilder.Password
            Me.cmbDatabaseServer.Text = sqlConnStringBuilder.DataSource
            Me.cmbDatabaseDatastore.Text = sqlConnStringBuilder.InitialCatalog

            'Set up information about the OrderPicking database
            sqlConnStringBuilder.ConnectionString = g_AppSettings.ConnectionStringOrderPicking
            ' Reusing the builder is sufficient because the ConnectionString assignment above
            ' discards the first database's keys.
            Me.txtDatabaseUsernamePicking.Text = sqlConnStringBuilder.UserID
            Me.txtDatabasePasswordPicking.Text = sqlConnStringBuilder.Password
            Me.cmbDatabaseServerPicking.Text = sqlConnStringBuilder.DataSource
            Me.cmbDatabaseDatastorePicking.Text = sqlConnStringBuilder.InitialCatalog

            'Set up information about the Synchronizing
            nmrIntervalTimer.Value = g_AppSettings.SynchronizeIntervalTimer
            nmrTimeSpan.Value = g_AppSettings.SynchronizeTimeSpan
            chkIncrementMode.Checked = g_AppSettings.SynchronizeIncrementMode

            'Set up information about Printers
            cmbPrinterDeliveryReportName.SelectedIndex = GetComboValueIndex(cmbPrinterDeliveryReportName, g_AppSettings.DeliveryPrintReportPrinter)
            cmbPrinterCMSPickSlipName.SelectedIndex = GetComboValueIndex(cmbPrinterCMSPickSlipName, g_AppSettings.PickslipPrinter)
            cmbPrinterValtatiaLabelName.SelectedIndex = GetComboValueIndex(cmbPrinterValtatiaLabelName, g_AppSettings.SealLabelPrinter)

            'Set up information about last sync
            If g_AppSettings.LastSynchronizedTime = "" Then
                lblLastSync.Text = "None"
            Else
                lblLastSync.Text = g_AppSettings.LastSynchronizedTime
            End If

            'End of bag barcode
            txtNewBagBarcode.Text = g_AppSettings.BarcodeEndOfBag

            'Set up settings for Time Lock Feature
            cboStartHour.Value = g_AppSettings.DefaultLockDownStartHour
            cboStartMin.Value = g_AppSettings.DefaultLockDownStartMin
            cboStartSec.Value = g_AppSettings.DefaultLockDownStartSec
            cboEndHour.Value = g_AppSettings.DefaultLockDownEndHour
            cboEndMin.Value = g_AppSettings.DefaultLockDownEndMin
            cboEndSec.Value = g_AppSettings.DefaultLockDownEndSec
        Catch ex As Exception
            ' Any failure is passed back to frmSettings_Load, and the controls set before the
            ' failure keep their new values.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the port list and the three printer lists from the current machine. The other
    ''' scanner combos are not touched here.
    ''' </summary>
    Private Sub PopulateComboBoxes()

        'Ports
        cmbScannerComPort1.Items.Clear()
        cmbScannerComPort1.Items.Add("Disabled")
        ' Disabled is added first, so it is always index 0 and the real port names follow in the
        ' order GetPortNames returns them.
        cmbScannerComPort1.Items.AddRange(SerialPort.GetPortNames())

        'Printers for delivery reports
        cmbPrinterDeliveryReportName.Items.Clear()
        ' Each printer combo enumerates InstalledPrinters on its own pass, so all three lists hold
        ' the same names in the same order.
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterDeliveryReportName.Items.Add(sPrinter)
        Next

        'Printers for CMS Pick Slip
        cmbPrinterCMSPickSlipName.Items.Clear()
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterCMSPickSlipName.Items.Add(sPrinter)
        Next

        'Printers for labels
        cmbPrinterValtatiaLabelName.Items.Clear()
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterValtatiaLabelName.Items.Add(sPrinter)
        Next
    End Sub

#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Does a linear search that returns the index of the first item equal to strValue, using
    ''' case-sensitive ordinal String.Equals, or -1 when none match. For example, with items
    ''' Disabled, COM1, COM3, the value COM3 gives 2 and com3 gives -1.
    ''' </summary>
    Private Function GetComboValueIndex(ByVal cmbCombo As ComboBox, ByVal strValue As String) As Integer
        Dim intIndex As Integer
        For intIndex = 0 To cmbCombo.Items.Count - 1
            ' Each item is cast to String, so this relies on the combo holding string items such
            ' as port or printer names.
            If CType(cmbCombo.Items(intIndex), String).Equals(strValue) Then
                Return intIndex
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Sends the chosen test command to the open scanner. The button is enabled only while
    ''' m_sScanner exists, and any exception from the scanner is shown instead of propagating.
    ''' </summary>
    Private Sub btnScannerCommandSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScannerCommandSend.Click

        Try
            ' The combo text must match a case label exactly. Any other text falls through the
            ' Select and sends nothing.
            Select Case cmbScannerTestCommand.Text
                Case "ResetScanner"
                    m_sScanner.ResetScanner()
                Case "DisableScanner"
                    m_sScanner.DisableScanner()
                Case "EnableScanner"
                    m_sScanner.EnableScanner()
                Case "EmitBeep"
                    m_sScanner.EmitBeep()
                Case "EmitGoodRead"
                    m_sScanner.EmitGoodRead()
                Case "EmitNotOnFile"
                    m_sScanner.EmitNotOnFile()
            End Select
        Catch ex As Exception
            'Show the error message
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' btnOK has DialogResult OK. When SaveSettings throws, its error is shown instead of the
    ''' success message.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            SaveSettings()
            MessageBox.Show("Save successfully!")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The caption joins the product name and version from the application's assembly
        ' information.
        Me.Text = Application.ProductName & " - Settings    Version - " & Application.ProductVersion
        ' Runs after the caption is set, and an exception from LoadSettings is not caught in this
        ' handler.
        LoadSettings()
    End Sub

    ''' <summary>
    ''' Only the latest barcode is shown, overwriting the previous one. The format argument is not
    ''' used.
    ''' </summary>
    Private Sub m_sScanner_BarcodeScanned(ByVal strBarcode As String, ByVal strFormat As String) Handles m_sScanner.BarcodeScanned
        txtScannerBarcode.Text = strBarcode
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without calling SaveSettings, so edits made on the form never reach
        ' g_AppSettings.
        Me.Close()
    End Sub

    Private Sub butDatabaseTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDatabaseTest.Click

        ' Each check focuses the empty field and stops at the first empty one, so the test
        ' runs only when all four are filled.
        If Me.cmbDatabaseServer.Text.Length = 0 Then
            MsgBox("Please select a server.", MsgBoxStyle.Critical)
            Me.cmbDatabaseServer.Focus()
            Exit Sub
        End If

        If Me.txtDatabaseUsername.Text.Length = 0 Then
            MsgBox("Please enter a username.", MsgBoxStyle.Critical)
            Me.txtDatabaseUsername.Focus()
            Exit Sub
        End If

        If Me.txtDatabasePassword.Text.Length = 0 Then
            MsgBox("Please enter a password.", MsgBoxStyle.Critical)
            Me.txtDatabasePassword.Focus()
            Exit Sub
        End If

        If Me.cmbDatabaseDatastore.Text.Length = 0 Then
            MsgBox("Please select a data store.", MsgBoxStyle.Critical)
            Me.cmbDatabaseDatastore.Focus()
            Exit Sub
        End If

        Dim sqlConnStringBuilder As SqlConnectionStringBuilder
        Dim scConnection As SqlConnection

        ' The wait cursor covers the blocking Open call below, and the cursor is restored after
        ' the Try.
        Me.Cursor = Cursors.WaitCursor

        Try
            'Test the connection string
            sqlConnStringBuilder = New SqlConnectionStringBuilder
            sqlConnStringBuilder.UserID = Me.txtDatabaseUsername.Text
            sqlConnStringBuilder.Password = Me.txtDatabasePassword.Text
            sqlConnStringBuilder.DataSource = Me.cmbDatabaseServer.Text
            sqlConnStringBuilder.InitialCatalog = Me.cmbDatabaseDatastore.Text

            ' The builder uses the current field values, not the saved settings, so a successful
            ' test does not save anything.
            scConnection = New SqlClient.SqlConnection(sqlConnStringBuilder.ConnectionString)
            ' The Using block disposes the connection right after Open succeeds, so the test holds
            ' no open connection afterwards.
            Using scConnection
                scConnection.Open()
            End Using

            MsgBox("Connection successful!")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        ' Reached on both success and failure, because the Catch handles every exception.
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Repeats the first database test against the order-picking fields. The checks stop at the
    ''' first empty field and focus it.
    ''' </summary>
    Private Sub butDatabaseTestPicking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDatabaseTestPicking.Click

        If Me.cmbDatabaseServerPicking.Text.Length = 0 Then
            MsgBox("Please select a server.", MsgBoxStyle.Critical)
            Me.cmbDatabaseServerPicking.Focus()
            Exit Sub
        End If

        If Me.txtDatabaseUsernamePicking.Text.Length = 0 Then
            MsgBox("Please enter a username.", MsgBoxStyle.Critical)
            Me.txtDatabaseUsernamePicking.Focus()
            Exit Sub
        End If

        If Me.txtDatabasePasswordPicking.Text.Length = 0 Then
            MsgBox("Please enter a password.", MsgBoxStyle.Critical)
            Me.txtDatabasePasswordPicking.Focus()
            Exit Sub
        End If

        If Me.cmbDatabaseDatastorePicking.Text.Length = 0 Then
            MsgBox("Please select a data store.", MsgBoxStyle.Critical)
            Me.cmbDatabaseDatastorePicking.Focus()
            Exit Sub
        End If

        Dim sqlConnStringBuilder As SqlConnectionStringBuilder
        Dim scConnection As SqlConnection

        Me.Cursor = Cursors.WaitCursor

        Try
            'Test the connection string
            sqlConnStringBuilder = New SqlConnectionStringBuilder
            sqlConnStringBuilder.UserID = Me.txtDatabaseUsernamePicking.Text
            sqlConnStringBuilder.Password = Me.txtDatabasePasswordPicking.Text
            sqlConnStringBuilder.DataSource = Me.cmbDatabaseServerPicking.Text
            sqlConnStringBuilder.InitialCatalog = Me.cmbDatabaseDatastorePicking.Text

            scConnection = New SqlClient.SqlConnection(sqlConnStringBuilder.ConnectionString)
            Using scConnection
                scConnection.Open()
            End Using

            MsgBox("Connection successful!")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Refreshes the printer list and then reselects the saved printer from g_AppSettings, not the
    ''' unsaved selection on screen. A printer that is no longer installed leaves no selection.
    ''' </summary>
    Private Sub btnReloadPrinterDeliveryReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReloadPrinterDeliveryReport.Click
        cmbPrinterDeliveryReportName.Items.Clear()
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterDeliveryReportName.Items.Add(sPrinter)
        Next
        cmbPrinterDeliveryReportName.SelectedIndex = GetComboValueIndex(cmbPrinterDeliveryReportName, g_AppSettings.DeliveryPrintReportPrinter)
    End Sub

    ''' <summary>
    ''' Same refresh and reselect as the delivery report printer, using the saved pick slip printer.
    ''' </summary>
    Private Sub btnReloadPrinterCMSPickSlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReloadPrinterCMSPickSlip.Click
        cmbPrinterCMSPickSlipName.Items.Clear()
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterCMSPickSlipName.Items.Add(sPrinter)
        Next
        cmbPrinterCMSPickSlipName.SelectedIndex = GetComboValueIndex(cmbPrinterCMSPickSlipName, g_AppSettings.PickslipPrinter)
    End Sub

    ''' <summary>
    ''' Same refresh and reselect, using the saved seal label printer.
    ''' </summary>
    Private Sub btnReloadPrinterValtatiaLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReloadPrinterValtatiaLabel.Click
        cmbPrinterValtatiaLabelName.Items.Clear()
        For Each sPrinter As Object In PrinterSettings.InstalledPrinters
            cmbPrinterValtatiaLabelName.Items.Add(sPrinter)
        Next
        cmbPrinterValtatiaLabelName.SelectedIndex = GetComboValueIndex(cmbPrinterValtatiaLabelName, g_AppSettings.SealLabelPrinter)
    End Sub

    Private Sub btnReloadPortScr1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReloadPortScr1.Click
        'Reload the ports, then select the saved port again
        cmbScannerComPort1.Items.Clear()
        cmbScannerComPort1.Items.Add("Disabled")
        cmbScannerComPort1.Items.AddRange(SerialPort.GetPortNames())
        ' A saved port that is no longer present gives -1 and clears the selection. A saved value
        ' of Disabled always matches index 0.
        cmbScannerComPort1.SelectedIndex = GetComboValueIndex(cmbScannerComPort1, g_AppSettings.ScannerComPort1)
    End Sub

#End Region

End Class
