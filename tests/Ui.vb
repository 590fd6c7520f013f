Imports System.Reflection
Imports System.Threading
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The tests' way into the program: one thread with a message loop, as the program's own UI thread
' (My.Forms keeps its forms per thread), the test database, key presses and answers to dialogs.
Module Ui
    Public ReadOnly ExeFolder As String = IO.Path.GetDirectoryName(GetType(MyLog1.Form1).Assembly.Location)
    Public Const TestDb As String = "server=127.0.0.1;port=3306;database=mylog1test;user id=mylog1;password=mylog1;SslMode=None;CharSet=utf8mb4"
    Public LastMessage As String
    Private ReadOnly uiContext As SynchronizationContext = StartUiThread()
    Private uiFailure As Exception

    Private Function StartUiThread() As SynchronizationContext
        Dim ready As New ManualResetEvent(False)
        Dim context As SynchronizationContext = Nothing
        Dim thread As New Thread(Sub()
                                     context = New WindowsFormsSynchronizationContext()
                                     ' An exception in an event handler fails the test (Mono would end the program).
                                     AddHandler Application.ThreadException, Sub(sender, e) uiFailure = If(uiFailure, e.Exception)
                                     ready.Set()
                                     Application.Run()
                                 End Sub)
        thread.IsBackground = True
        thread.Start()
        ready.WaitOne()
        Return context
    End Function

    ' Runs a test's steps on the UI thread and waits for them.
    Public Sub OnUi(steps As Action)
        Dim failure As Exception = Nothing
        uiContext.Send(Sub()
                           Try
                               steps()
                           Catch ex As Exception
                               failure = ex
                           End Try
                       End Sub, Nothing)
        failure = If(failure, uiFailure)
        uiFailure = Nothing
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Function Sql(statement As String) As Object
        Using con As New MySqlConnection(TestDb)
            con.Open()
            Return New MySqlCommand(statement, con).ExecuteScalar()
        End Using
    End Function

    ' The tables anew from db/MyLog1.sql, MyLog1.ini beside the exe, and the main window as the
    ' program starts it, through My.Forms.
    Public Function StartProgram(Optional civPort As String = "", Optional seedSql As String = "") As MyLog1.Form1
        Sql("DROP TABLE IF EXISTS qsolog, equipment, mode, freq, ituprefix;" & IO.File.ReadAllText(ExeFolder & "/MyLog1.sql") & seedSql)
        IO.File.WriteAllText(ExeFolder & "/MyLog1.ini", "CallSign=JA1TST" & vbLf & "CIVport=" & civPort & vbLf &
                             "CIVaddress=94" & vbLf & "ConnectionString=" & TestDb & vbLf)
        IO.File.Delete(ExeFolder & "/MyLog1.log")
        For Each openForm In Application.OpenForms.Cast(Of Form)().ToList()
            openForm.Dispose()
        Next
        MyLog1.My.Forms.Form1.Show()
        Pump(250)
        Return MyLog1.My.Forms.Form1
    End Function

    Public Sub Pump(milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(5)
        Loop While Now < until
    End Sub

    ' Raises a control's event as the user's action would, through its On... method.
    Public Sub Fire(target As Control, onEvent As String, args As EventArgs)
        GetType(Control).GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    Public Sub Press(target As Control, key As Keys)
        Fire(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ' Before a step that opens a modal window: once it shows, answer runs on it and closes it.
    ' Disposing the timer it returns stops the wait.
    Public Function WhenShown(answer As Action(Of Form)) As Windows.Forms.Timer
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible).ToList()
        Dim timer As New Windows.Forms.Timer With {.Interval = 20}
        AddHandler timer.Tick, Sub()
                                   Dim shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not before.Contains(f))
                                   If shown Is Nothing Then Return
                                   timer.Dispose()
                                   answer(shown)
                               End Sub
        timer.Start()
        Return timer
    End Function

    ' The answer to a message box: its text goes to LastMessage, then the button is pressed.
    Public Function Reply(button As DialogResult) As Action(Of Form)
        Return Sub(box)
                   LastMessage = CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                   box.DialogResult = button
               End Sub
    End Function
End Module
