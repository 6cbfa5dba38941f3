Imports System.Data.SqlClient

''' <summary>
''' Exercises the settings screen and the scanner driver. Tests that change saved settings run
''' inside Ui.KeepSettings, which restores the file and the globals afterwards. The connection and
''' scanner tests need a reachable database and a serial device.
''' </summary>
Public Class SettingsTests

    <Fact>
    Public Sub MenuOpensSettingsWithTheSavedSettings()
        Ui.Run(Sub()
                   Ui.KeepSettings(Sub()
                                       ' Set in memory only, before the menu exists, so the
                                       ' settings form is expected to fill its fields from
                                       ' g_AppSettings when it opens.
                                       g_AppSettings.PickslipMachineID = "PICK-7"
                                       g_AppSettings.SynchronizeTimeSpan = 5
                                       Dim machineID As String = Nothing, timeSpan As Decimal
                                       Using menu As New frmMenu
                                           menu.Show()
                                           ' The values are copied out inside the callback because
                                           ' the dialog is closed once the callback returns; shown
                                           ' must hold exactly one entry, so no other form opened.
                                           Dim shown = Ui.WithDialogs(Sub() menu.btnSettings.PerformClick(),
                                                                      Sub(f)
                                                                          Dim settings = DirectCast(f, frmSettings)
                                                                          machineID = settings.txtMachineID.Text
                                                                          timeSpan = settings.nmrTimeSpan.Value
                                                                      End Sub)
                                           Assert.Single(shown)
                                       End Using
                                       Assert.Equal("PICK-7", machineID)
                                       Assert.Equal(5D, timeSpan)
                                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub OkSavesTheSettingsThatTheNextStartReads()
        Ui.Run(Sub()
                   Ui.KeepSettings(Sub()
                                       Using settings As New frmSettings
                                           settings.Show()
                                           ' The padding checks that the machine ID is trimmed on
                                           ' save: " PICK-9 " is expected back as "PICK-9".
                                           settings.txtMachineID.Text = " PICK-9 "
                                           settings.nmrIntervalTimer.Value = 3
                                           settings.cboEndHour.Value = 21
                                           settings.cmbDatabaseServer.Text = "dbhost"
                                           settings.txtDatabaseUsername.Text = "clerk"
                                           settings.cmbDatabaseDatastorePicking.Text = "PickingStore"
                                           ' OK must save and report success through exactly one
                                           ' message box, with no validation message.
                                           Dim messages = Ui.WithDialogs(Sub() settings.btnOK.PerformClick())
                                           Assert.Equal({"Save successfully!"}, messages)
                                       End Using
                                       ' Reloading from the file rather than reading g_AppSettings
                                       ' proves the values were written where the next start reads
                                       ' them; the end hour 21 comes back as the string "21".
                                       Dim saved As clsSettings = clsSettings.LoadSettings()
                                       Assert.Equal("PICK-9", saved.PickslipMachineID)
                                       Assert.Equal(3, saved.SynchronizeIntervalTimer)
                                       Assert.Equal("21", saved.DefaultLockDownEndHour)
                                       ' The connection strings are parsed rather than compared as
                                       ' text, so the order of keys and any other keys do not
                                       ' matter.
                                       Dim cms As New SqlConnectionStringBuilder(saved.ConnectionString)
                                       Assert.Equal("dbhost", cms.DataSource)
                                       Assert.Equal("clerk", cms.UserID)
                                       Assert.Equal("PickingStore", New SqlConnectionStringBuilder(saved.ConnectionStringOrderPicking).InitialCatalog)
                                       ' Saving must also refresh the global connection string
                                       ' that the rest of the program uses.
                                       Assert.Equal(saved.ConnectionString, gConnectionStringSyrovanCMS)
                                   End Sub)
               End Sub)
    End Sub

    <Fact>
    Public Sub OkWithAnEmptyBaudRateShowsTheErrorAndSavesNothing()
        Ui.Run(Sub()
                   Ui.KeepSettings(Sub()
                                       ' Read before the click, to show afterwards that the failed
                                       ' OK left the file unchanged.
                                       Dim saved As String = IO.File.ReadAllText(clsSettings.SettingsFile)
                                       Using settings As New frmSettings
                                           settings.Show()
                                           ' Index -1 leaves the baud rate box empty; the one
                                           ' message shown is expected to mention Integer, with no
                                           ' success message.
                                           settings.cmbScannerBaudRate.SelectedIndex = -1
                                           Dim messages = Ui.WithDialogs(Sub() settings.btnOK.PerformClick())
                                           Assert.Contains("Integer", messages.Single())
                                       End Using
                                       Assert.Equal(saved, IO.File.ReadAllText(clsSettings.SettingsFile))
                                   End Sub)
               End Sub)
    End Sub

    ''' <summary>
    ''' Clicks Test Connection of the CMS database group and returns the messages it shows.
    ''' </summary>
    Private Shared Function TestConnection(ByVal settings As frmSettings) As List(Of String)
        ' Each dialog raised by the click is closed and its text is returned in order, so callers
        ' can check that exactly one message appeared.
        Return Ui.WithDialogs(Sub() settings.butDatabaseTest.PerformClick())
    End Function

    <Fact>
    Public Sub TestConnectionNamesEachEmptyFieldAndFocusesIt()
        Ui.Run(Sub()
                   Using settings As New frmSettings
                       settings.Show()
                       ' The database tab is brought forward so that its controls are visible,
                       ' since a control on a hidden tab page cannot take the focus checked below.
                       settings.tcTab.SelectedTab = settings.tpDatabase
                       Dim fields As Control() = {settings.cmbDatabaseServer, settings.txtDatabaseUsername, settings.txtDatabasePassword, settings.cmbDatabaseDatastore}
                       Dim messages As String() = {"Please select a server.", "Please enter a username.", "Please enter a password.", "Please select a data store."}
                       ' Each pass fills all four fields with x and blanks only field i, so just
                       ' one check can fail; fields and messages are paired by index.
                       For i As Integer = 0 To fields.Length - 1
                           For Each field As Control In fields
                               field.Text = "x"
                           Next
                           fields(i).Text = ""
                           Assert.Equal({messages(i)}, TestConnection(settings))
                           Assert.True(fields(i).Focused)
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub TestConnectionShowsTheErrorOrSuccess()
        Ui.Run(Sub()
                   Using settings As New frmSettings
                       settings.Show()
                       settings.tcTab.SelectedTab = settings.tpDatabase
                       ' Needs a reachable SQL Server where this user exists; a wrong password
                       ' must surface the server's own login-failure text as the only message.
                       settings.cmbDatabaseServer.Text = "127.0.0.1,14330"
                       settings.txtDatabaseUsername.Text = "orderpicking"
                       settings.cmbDatabaseDatastore.Text = "SyrovanCMS"
                       settings.txtDatabasePassword.Text = "wrong"
                       Assert.Contains("Login failed for user 'orderpicking'", TestConnection(settings).Single())
                       settings.txtDatabasePassword.Text = "orderpicking"
                       Assert.Equal({"Connection successful!"}, TestConnection(settings))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ReloadListsTheInstalledPrintersAndSelectsTheSavedOne()
        Ui.Run(Sub()
                   Using settings As New frmSettings
                       settings.Show()
                       settings.tcTab.SelectedTab = settings.tpScanner
                       ' Set after the form has opened, so the reload itself must read the saved
                       ' printer name from g_AppSettings.
                       g_AppSettings.PickslipPrinter = "SealLabel"
                       ' Emptied first, so the assertion proves that the reload refills the list
                       ' in the same order as InstalledPrinters.
                       settings.cmbPrinterCMSPickSlipName.Items.Clear()
                       settings.btnReloadPrinterCMSPickSlip.PerformClick()
                       Dim installed = Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String)()
                       Assert.Equal(installed, settings.cmbPrinterCMSPickSlipName.Items.Cast(Of String)())
                       Assert.Equal("SealLabel", settings.cmbPrinterCMSPickSlipName.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ScannerTestOpensThePortSendsACommandAndCloses()
        ' Opened for reading before the screen runs, since bytes written through the scanner port
        ' are expected to arrive here and are read after Ui.Run returns.
        Dim device As New IO.FileStream("/tmp/scanner-device", IO.FileMode.Open, IO.FileAccess.Read)
        Ui.Run(Sub()
                   Using settings As New frmSettings
                       settings.Show()
                       settings.tcTab.SelectedTab = settings.tpScanner
                       settings.btnReloadPortScr1.PerformClick()
                       settings.cmbScannerComPort1.Text = "/dev/ttyUSB9"
                       ' Opening must raise no dialog and must disable Open until Close enables it
                       ' again.
                       Assert.Empty(Ui.WithDialogs(Sub() settings.btnScannerOpen.PerformClick()))
                       Assert.False(settings.btnScannerOpen.Enabled)
                       settings.cmbScannerTestCommand.Text = "DisableScanner"
                       settings.btnScannerCommandSend.PerformClick()
                       settings.btnScannerClose.PerformClick()
                       Assert.True(settings.btnScannerOpen.Enabled)
                   End Using
               End Sub)
        ' Only one byte is checked, and the wait is capped at five seconds so that a silent port
        ' fails the test instead of hanging it.
        Dim received(0) As Byte
        Dim read = device.ReadAsync(received, 0, 1)
        Assert.True(read.Wait(5000))
        Assert.Equal(AscW("D"), CInt(received(0)))
        device.Dispose()
    End Sub

    <Fact>
    Public Sub ScannerGoodReadAndErrorBeepCommandsEndInACarriageReturn()
        Dim device As New IO.FileStream("/tmp/scanner-device", IO.FileMode.Open, IO.FileAccess.Read)
        Ui.Run(Sub()
                   ' Drives clsScanner directly, without the form: 9600 baud, 8 data bits, no
                   ' parity, one stop bit and no handshake.
                   Using scanner As New clsScanner("/dev/ttyUSB9", 9600, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One, Handshake.None)
                       scanner.Open()
                       scanner.EmitGoodRead()
                       scanner.EmitErrorBeep()
                       scanner.Close()
                   End Using
               End Sub)
        ' The session's whole output must be exactly these three commands, in this order, each
        ' ending in a carriage return.
        Dim expected As String = "#@101008" & vbCr & "#@////" & vbCr & "#@109999" & vbCr
        Dim received(expected.Length - 1) As Byte, count As Integer
        ' ReadAsync may return fewer bytes than asked for, so reading continues from the offset
        ' reached until the buffer is full, with each read waiting at most five seconds.
        While count < received.Length
            Dim read = device.ReadAsync(received, count, received.Length - count)
            Assert.True(read.Wait(5000))
            count += read.Result
        End While
        device.Dispose()
        ' The device is released before the comparison, so the file is closed even when the
        ' assertion fails.
        Assert.Equal(expected, Text.Encoding.ASCII.GetString(received))
    End Sub

    <Fact>
    Public Sub ScannerOpenOnAPortThatCannotOpenShowsTheErrorAndStaysClosed()
        Ui.Run(Sub()
                   Using settings As New frmSettings
                       settings.Show()
                       settings.tcTab.SelectedTab = settings.tpScanner
                       ' A port named Disabled cannot be opened. The operating system's error text
                       ' is expected as the only message, and the buttons stay in their closed
                       ' state, with Open enabled and Close disabled.
                       settings.cmbScannerComPort1.Text = "Disabled"
                       Dim messages = Ui.WithDialogs(Sub() settings.btnScannerOpen.PerformClick())
                       Assert.Equal({"No such file or directory"}, messages)
                       Assert.True(settings.btnScannerOpen.Enabled)
                       Assert.False(settings.btnScannerClose.Enabled)
                   End Using
               End Sub)
    End Sub

End Class
