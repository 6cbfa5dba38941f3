Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the screens as a user would: on one STA thread, where each dialog that opens while an
''' action runs is handed to a callback and then closed.
''' </summary>
Friend Module Ui

    ' Windows Forms under Mono hands work from other threads to the first thread that used it,
    ' so every test's screens run on this one thread.
    Private ReadOnly s_work As New Concurrent.BlockingCollection(Of Action)
    Private s_thread As Threading.Thread

    Friend Sub Run(ByVal body As Action)
        If s_thread Is Nothing Then
            s_thread = New Threading.Thread(Sub()
                                                ' As Application.Run does, so that workers report back to this thread.
                                                Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                                For Each work As Action In s_work.GetConsumingEnumerable()
                                                    work()
                                                Next
                                            End Sub) With {.IsBackground = True}
            s_thread.SetApartmentState(Threading.ApartmentState.STA)
            s_thread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim done As New Threading.ManualResetEvent(False)
        s_work.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           failure = ex
                       Finally
                           done.Set()
                       End Try
                   End Sub)
        If Not done.WaitOne(120000) Then Throw New TimeoutException("The screen did not return.")
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>
    ''' Runs act. Each form that opens meanwhile goes to onDialog, then is closed if still open,
    ''' unless the program is left to close it. Returns what each showed: a message box's message,
    ''' or another form's title.
    ''' </summary>
    Friend Function WithDialogs(ByVal act As Action, Optional ByVal onDialog As Action(Of Form) = Nothing, Optional ByVal leaveOpen As Boolean = False) As List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If seen.Contains(f) OrElse Not f.Visible Then Continue For
                                       seen.Add(f)
                                       Dim message As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       texts.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                                       ' Handled once this tick is over, so that dialogs opened by onDialog are seen too.
                                       Dim dialog As Form = f
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           If onDialog IsNot Nothing Then onDialog(dialog)
                                                                           If Not leaveOpen AndAlso Not dialog.IsDisposed AndAlso dialog.Visible Then dialog.Close()
                                                                       End Sub))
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
    ''' A control that the screen keeps private, found by its name.
    ''' </summary>
    Friend Function Control(Of T)(ByVal screen As Object, ByVal name As String) As T
        Return DirectCast(screen.GetType().GetField("_" & name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(screen), T)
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
