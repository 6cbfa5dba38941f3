Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the screens as a user would: on one STA thread, where each dialog that opens while an
''' action runs is handed to a callback and then closed.
''' </summary>
Friend Module Ui

    Friend Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               Try
                                                   body()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        If Not thread.Join(120000) Then Throw New TimeoutException("The screen did not return.")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Runs act. Each form that opens meanwhile goes to onDialog, then is closed if still open.
    ''' Returns what each showed: a message box's message, or another form's title.
    ''' </summary>
    Friend Function WithDialogs(ByVal act As Action, Optional ByVal onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If seen.Contains(f) OrElse Not f.Visible Then Continue For
                                       seen.Add(f)
                                       Dim message As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       texts.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                                       If onDialog IsNot Nothing Then onDialog(f)
                                       If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            act()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>
    ''' Runs body, then puts the settings file and the settings in memory back as they were.
    ''' </summary>
    Friend Sub KeepSettings(ByVal body As Action)
        Dim saved As Byte() = If(IO.File.Exists(clsSettings.SettingsFile), IO.File.ReadAllBytes(clsSettings.SettingsFile), Nothing)
        Try
            body()
        Finally
            If saved Is Nothing Then IO.File.Delete(clsSettings.SettingsFile) Else IO.File.WriteAllBytes(clsSettings.SettingsFile, saved)
            g_AppSettings = clsSettings.LoadSettings()
            gConnectionStringSyrovanCMS = g_AppSettings.ConnectionString
            gConnectionStringValtatiaOrderPicking = g_AppSettings.ConnectionStringOrderPicking
        End Try
    End Sub

End Module
