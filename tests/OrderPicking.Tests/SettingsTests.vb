Imports System.Data.SqlClient

Public Class SettingsTests

    <Fact>
    Public Sub MenuOpensSettingsWithTheSavedSettings()
        Ui.Run(Sub()
                   Ui.KeepSettings(Sub()
                                       g_AppSettings.PickslipMachineID = "PICK-7"
                                       g_AppSettings.SynchronizeTimeSpan = 5
                                       Dim machineID As String = Nothing, timeSpan As Decimal
                                       Using menu As New frmMenu
                                           menu.Show()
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
                                           settings.txtMachineID.Text = " PICK-9 "
                                           settings.nmrIntervalTimer.Value = 3
                                           settings.cboEndHour.Value = 21
                                           settings.cmbDatabaseServer.Text = "dbhost"
                                           settings.txtDatabaseUsername.Text = "clerk"
                                           settings.cmbDatabaseDatastorePicking.Text = "PickingStore"
                                           Dim messages = Ui.WithDialogs(Sub() settings.btnOK.PerformClick())
                                           Assert.Equal({"Save successfully!"}, messages)
                                       End Using
                                       Dim saved As clsSettings = clsSettings.LoadSettings()
                                       Assert.Equal("PICK-9", saved.PickslipMachineID)
                                       Assert.Equal(3, saved.SynchronizeIntervalTimer)
                                       Assert.Equal("21", saved.DefaultLockDownEndHour)
                                       Dim cms As New SqlConnectionStringBuilder(saved.ConnectionString)
                                       Assert.Equal("dbhost", cms.DataSource)
                                       Assert.Equal("clerk", cms.UserID)
                                       Assert.Equal("PickingStore", New SqlConnectionStringBuilder(saved.ConnectionStringOrderPicking).InitialCatalog)
                                       Assert.Equal(saved.ConnectionString, gConnectionStringSyrovanCMS)
                                   End Sub)
               End Sub)
    End Sub

End Class
