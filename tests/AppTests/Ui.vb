' Test plumbing: the program's forms are made and driven on one thread, as on the program's own UI
' thread (My.Forms keeps its default instances per thread); modal dialogs are worked by a timer.
Imports System.Reflection
Imports System.Runtime.ExceptionServices

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module Ui
    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private Worker As Threading.Thread, Stuck As Boolean
    Private Const LicenseKey As String = "Software\NORLETEC's eRCM Unit Staging\"

    ''' <summary>
    ''' Runs the action on the UI thread. Past the timeout every dialog still open is closed, so one
    ''' that nothing closes fails the test instead of holding the thread.
    ''' </summary>
    Sub Run(ByVal action As Action, Optional ByVal seconds As Integer = 40)
        SyncLock Work
            If Worker Is Nothing Then
                Worker = New Threading.Thread(Sub()
                    For Each item In Work.GetConsumingEnumerable()
                        item()
                    Next
                End Sub) With {.IsBackground = True}
                Worker.SetApartmentState(Threading.ApartmentState.STA)
                Worker.Start()
            End If
        End SyncLock
        If Stuck Then Throw New TimeoutException("An earlier test still holds the UI thread.")
        Dim done As New Threading.ManualResetEventSlim, failure As ExceptionDispatchInfo = Nothing, timedOut As Boolean
        Work.Add(Sub()
            Dim started As Date = Now
            Using watchdog As New Timer With {.Interval = 500}
                AddHandler watchdog.Tick, Sub()
                    If (Now - started).TotalSeconds < seconds Then Exit Sub
                    timedOut = True
                    For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) Not TypeOf x Is MainForm).ToArray()
                        f.Close()
                    Next
                End Sub
                watchdog.Start()
                Try
                    action()
                Catch ex As Exception
                    failure = ExceptionDispatchInfo.Capture(ex)
                End Try
            End Using
            done.Set()
        End Sub)
        Stuck = Not done.Wait((seconds + 30) * 1000)
        If Stuck OrElse timedOut Then Throw New TimeoutException("UI work did not finish in time.", If(failure Is Nothing, Nothing, failure.SourceException))
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>
    ''' Runs open, which shows modal forms, while a timer hands each form it opens, in order, to the
    ''' next handler. A form past the handlers, or one still open after 20 s, is closed and fails.
    ''' </summary>
    Sub Drive(ByVal open As Action, ParamArray ByVal handlers() As Action(Of Form))
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim seen As New List(Of Form), started As Date = Now, failure As ExceptionDispatchInfo = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If f.Visible AndAlso f.IsHandleCreated AndAlso Not before.Contains(f) AndAlso Not seen.Contains(f) Then
                    seen.Add(f)
                    Dim index As Integer = seen.Count - 1
                    ' Posted, so that a form the handler opens gets its own tick.
                    f.BeginInvoke(New MethodInvoker(Sub()
                        Try
                            If index >= handlers.Length Then Throw New Sdk.XunitException("Unexpected form " & f.Text)
                            handlers(index)(f)
                        Catch ex As Exception
                            If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(ex)
                            f.Close()
                        End Try
                    End Sub))
                End If
            Next
            If (Now - started).TotalSeconds > 20 Then
                If failure Is Nothing Then failure = ExceptionDispatchInfo.Capture(New TimeoutException("A dialog stayed open."))
                seen.ForEach(Sub(f) f.Close())
            End If
        End Sub
        timer.Start()
        Try
            open()
        Finally
            timer.Dispose()
        End Try
        If failure IsNot Nothing Then failure.Throw()
        Assert.Equal(handlers.Length, seen.Count)
    End Sub

    ''' <summary>Calls a method of the program that it does not expose, as its own code calls it.</summary>
    Function Invoke(ByVal target As Object, ByVal name As String, ParamArray ByVal args() As Object) As Object
        Try
            Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
        Catch ex As TargetInvocationException
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Throw
        End Try
    End Function

    ''' <summary>The program's start as the application framework runs it (its Startup event).</summary>
    Function Startup(ParamArray ByVal handlers() As Action(Of Form)) As ApplicationServices.StartupEventArgs
        Dim e As New ApplicationServices.StartupEventArgs(New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
        Drive(Sub() Invoke(My.Application, "MyApplication_Startup", My.Application, e), handlers)
        Return e
    End Function

    ''' <summary>The main window after the start's set-up, shown, with no units and no pressures.</summary>
    Function Main() As MainForm
        Invoke(My.Application, "InitialiseLayout")
        ScreenHelpers.IsDirty = False
        ScreenHelpers.CurrentFilePath = TempFile("layout.txt")
        Dim form As MainForm = My.Forms.MainForm
        If Not form.Visible Then form.Show()
        For Each uc In form.GroupBox1.Controls.OfType(Of UnitConversion.UnitConvert)()
            uc.ReturnValue = 0
        Next
        Invoke(form, "LoadUnits")
        form.SetUnitValues()
        Return form
    End Function

    ''' <summary>Closes a message box and gives its text.</summary>
    Function MessageText(ByVal box As Form) As String
        MessageText = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
        box.Close()
    End Function

    ''' <summary>Picks a unit in the control's list, as the user does.</summary>
    Sub ChooseUnit(ByVal control As UnitConversion.UnitConvert, ByVal unit As String)
        control.Controls.OfType(Of ComboBox)().Single().SelectedItem = unit
    End Sub

    ''' <summary>A path in the tests' temp folder, written with the lines given or else deleted.</summary>
    Function TempFile(ByVal name As String, ParamArray ByVal lines() As String) As String
        TempFile = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "AppTests")).FullName, name)
        If lines.Length > 0 Then File.WriteAllLines(TempFile, lines) Else File.Delete(TempFile)
    End Function

    ''' <summary>Runs the action with LicenseAccept set to value, then puts back what was there.</summary>
    Sub WithLicense(ByVal value As String, ByVal action As Action)
        ' A key is opened for each step: Mono drops a shared key handle when the program closes its own.
        Dim old As Object
        Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(LicenseKey)
            old = key.GetValue("LicenseAccept")
            key.SetValue("LicenseAccept", value)
        End Using
        Try
            action()
        Finally
            Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(LicenseKey)
                If old Is Nothing Then key.DeleteValue("LicenseAccept", False) Else key.SetValue("LicenseAccept", old)
            End Using
        End Try
    End Sub

    Function License() As String
        Using key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(LicenseKey)
            Return CStr(key.GetValue("LicenseAccept"))
        End Using
    End Function
End Module
