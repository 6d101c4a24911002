Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports mlup

''' <summary>
''' Runs a test's steps the way the program runs: on a thread with a message loop, with
''' Module1 pointed at a fresh work folder and the roster at the club server's stand-in. It answers
''' the dialogs the steps open: an InputBox with the next of Answers, the colour dialog with
''' PickColor, and a MessageBox or the About box by noting its text in Seen.
''' </summary>
Module Ui
    Public Const Unreachable = "http://unreachable.invalid/download/tenmaster.csv.zip"
    Public ReadOnly ServerUrl As String = ClubServer.ClubServer.Start("8017").Prefixes.First() & "download/tenmaster.csv.zip"
    Private ReadOnly Work As BlockingCollection(Of Action) = StartUiThread()
    Public Answers As New Queue(Of String)
    Public Seen As New List(Of String)
    Public PickColor As Drawing.Color

    Sub Run(steps As Action)
        Dim folder = Path.Combine(Path.GetTempPath(), "mlup-tests", Guid.NewGuid().ToString()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(folder)
        Environment.CurrentDirectory = folder
        WorkFolder = folder
        DBFILE = folder & "mlup1.db"
        WFILE = folder & "mlup.t"
        DataUrl = ServerUrl
        Answers.Clear()
        Seen.Clear()
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(
            Sub()
                Dim answerer As New Windows.Forms.Timer With {.Interval = 100}
                AddHandler answerer.Tick, AddressOf Answer
                answerer.Start()
                Try
                    steps()
                Catch ex As Exception
                    failure = ex
                Finally
                    answerer.Dispose()
                    For Each open In Application.OpenForms.Cast(Of Form).ToArray()
                        open.Dispose()
                    Next
                    data?.CloseConnection()
                    done.Set()
                End Try
            End Sub)
        Assert.True(done.Wait(TimeSpan.FromMinutes(1)), "The steps did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Mono's WinForms posts to the thread that first used it, so every test's steps run on one
    ''' thread, as the program's all run on its main thread.
    ''' </summary>
    Private Function StartUiThread() As BlockingCollection(Of Action)
        Dim jobs As New BlockingCollection(Of Action)
        Dim ui As New Thread(
            Sub()
                For Each job In jobs.GetConsumingEnumerable()
                    job()
                Next
            End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Return jobs
    End Function

    ''' <summary>
    ''' Shows the program's main form, as My.Application does, and waits for its Load and Shown.
    ''' </summary>
    Function Start() As Form1
        Dim main = mlup.My.MyProject.Forms.Form1
        Dim shown = False
        AddHandler main.Shown, Sub() shown = True
        main.Show()
        WaitFor(Function() shown)
        Return main
    End Function

    ''' <summary>
    ''' Starts with the stand-in's roster loaded for member 1, as a first start does it.
    ''' </summary>
    Function StartWithRoster() As Form1
        File.WriteAllText(WFILE, EncodeBase64("1"))
        Answers.Enqueue("1")
        Return Start()
    End Function

    ''' <summary>
    ''' Stores the user's number and a database holding the given members, each
    ''' "ten|callsign|name|expire|status|qth".
    ''' </summary>
    Sub Seed(number As String, ParamArray members As String())
        File.WriteAllText(WFILE, EncodeBase64(number))
        data = New SQLiteData(DBFILE)
        data.OpenConnection()
        For Each member In members
            Dim fields = member.Split("|"c)
            Dim cmd = data.GetSQLCommand("insert into members (ten,callsign,name,expire,status,qth) values (@ten,@callsign,@name,@expire,@status,@qth)")
            For Each name In {"@ten", "@callsign", "@name", "@expire", "@status", "@qth"}
                cmd.Parameters.AddWithValue(name, fields(cmd.Parameters.Count))
            Next
            cmd.ExecuteNonQuery()
        Next
        data.CloseConnection()
    End Sub

    Function Count(sql As String) As Long
        data.OpenConnection()
        Dim result = CLng(data.ExecuteScalar(sql, ""))
        data.CloseConnection()
        Return result
    End Function

    Sub WaitFor(condition As Func(Of Boolean))
        Dim deadline = Date.Now.AddSeconds(30)
        Do Until condition()
            If Date.Now > deadline Then Throw New TimeoutException("Waited too long")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Calls one of Form1's own private handlers or methods.
    ''' </summary>
    Sub Invoke(main As Form1, method As String, ParamArray args As Object())
        GetType(Form1).GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(main, args)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        Const Hidden = BindingFlags.Instance Or BindingFlags.NonPublic
        For Each dialog In Application.OpenForms.Cast(Of Form).ToArray()
            Select Case dialog.GetType().Name
                Case "MessageBoxForm"
                    Seen.Add(CStr(dialog.GetType().GetField("msgbox_text", Hidden).GetValue(dialog)))
                Case "AboutBox"
                    Seen.Add(CType(dialog, AboutBox).lblStation.Text)
                Case "DialogForm"
                    Dim owner = dialog.GetType().GetFields(Hidden).First(Function(f) f.FieldType Is GetType(CommonDialog))
                    CType(owner.GetValue(dialog), ColorDialog).Color = PickColor
                Case "Form"
                    If Answers.Count = 0 Then Continue For
                    dialog.Controls.OfType(Of TextBox).Single().Text = Answers.Dequeue()
                Case Else
                    Continue For
            End Select
            dialog.DialogResult = DialogResult.OK
        Next
    End Sub
End Module
