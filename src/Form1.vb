' Runs the main window of a member lookup tool that keeps a roster in a local SQLite database,
' downloads it as a zipped pipe-separated file, and searches it by number, callsign or name. On
' load the window restores its saved color and position, asks once for the user's number and
' stores it Base64-encoded in WFILE, and adds a qth column with a fresh import when the schema
' lacks it. On show it imports the roster if it looks empty, then compares the user's expiry date
' with today to set IsLicensed, which gates Panel1. The database handlers open the shared data
' connection and close it when done, and ImportData replaces that object, so callers reopen it
' afterward.
Imports System.Data.SQLite
Imports System.IO
Imports System.IO.Compression

Public Class Form1
    ''' <summary>
    ''' Holds the roster's download date as text; setting it also shows it in lblUpdate, and
    ''' FetchData saves it to data.t so Load can show it again on the next run.
    ''' </summary>
    Private mDataUpdate As String
    Property DataUpdate As String
        Get
            Return mDataUpdate
        End Get
        Set(value As String)
            mDataUpdate = value
            lblUpdate.Text = value

        End Set
    End Property

    ''' <summary>
    ''' Setting this appends a status to the window title and enables Panel1 only when True;
    ''' UserTenTen must be set first because the title text uses it, which Form1_Shown does.
    ''' </summary>
    Private misLicensed As Boolean = False
    Property IsLicensed As Boolean
        Get
            Return misLicensed
        End Get
        Set(value As Boolean)
            misLicensed = value
            If value Then
                Me.Text += " Licensed to TenTen # " & UserTenTen
            Else
                Me.Text += " Unlicensed"
            End If
            Panel1.Enabled = value
        End Set
    End Property
    Public Sub New()
        InitializeComponent()
        Me.MenuStrip1.Renderer = New clsMenuRenderer
    End Sub
    Private mUserTenTen As String = ""
    Property UserTenTen As String
        Get
            Return mUserTenTen

        End Get
        Set(value As String)
            mUserTenTen = value
        End Set
    End Property
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        data.CloseConnection()
        Me.Close()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each saved setting falls back to the current value, so a first run keeps the designer's
        ' color and position.
        Me.BackColor = Color.FromArgb(CInt(GetSetting(Application.ProductName, "Defaults", "Color", Me.BackColor.ToArgb.ToString)))
        ProgressBar1.BackColor = Me.BackColor
        Me.Top = CInt(GetSetting(Application.ProductName, "Defaults", "Top", Me.Top.ToString))
        Me.Left = CInt(GetSetting(Application.ProductName, "Defaults", "Left", Me.Left.ToString))
        ' IsOnScreen needs the whole window inside one screen's working area; otherwise the window
        ' is moved to 100,100.
        If Not IsOnScreen(Me) Then
            Me.Top = 100
            Me.Left = 100
        End If


        ' The work folder must exist before any file below is read or written in it.
        If Not Directory.Exists(WorkFolder) Then Directory.CreateDirectory(WorkFolder)
        If File.Exists(WorkFolder & "mlup_mlup") Then
            File.Delete(WorkFolder & "mlup_mlup")
        End If

        data = New SQLiteData(DBFILE)

        ' Restores the download date that FetchData saved, so the label is filled without a new
        ' download.
        If IO.File.Exists(WorkFolder & "data.t") Then DataUpdate = IO.File.ReadAllText(WorkFolder & "data.t")
        Dim s As String = ""
        ' Repeats until WFILE exists; the inner loop accepts only text that IsNumeric passes, so a
        ' cancelled InputBox, which returns an empty string, asks again.
        While Not IO.File.Exists(WFILE)

            Do
                s = InputBox("Enter your 10-10 number", "Ten-Ten Number").Trim
            Loop Until IsNumeric(s)
            Dim b64 As String = EncodeBase64(s)

            IO.File.WriteAllText(WFILE, b64)

        End While
        ' updatae the db if needed
        If Not data.CheckForColumn("qth", "members") Then
            ' A roster from before the qth column gains it here, then a full re-download fills it;
            ' AndAlso skips the import when the download fails, and the temporary files are
            ' deleted either way.
            Dim sql = "alter table members add column qth text"
            data.OpenConnection()
            data.ExecuteNonQuery(sql)
            If HaveInternetConnection() Then
                Me.Cursor = Cursors.WaitCursor
                Dim imported = FetchData() AndAlso ImportData(WorkFolder & "tenmaster.csv")
                IO.File.Delete(WorkFolder & "tenmaster.csv")
                IO.File.Delete(WorkFolder & "tenmaster.csv.zip")
                ProgressBar1.Value = 0
                Me.Cursor = Cursors.Default
                If imported Then MessageBox.Show(Me, "Data import Is complete")
            Else
                Dim strError = "An internet connection to the Ten-Ten International server Is Not available at this time.  Please try again later"
                MessageBox.Show(Me, strError, "Network Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If


            data.CloseConnection()
        End If

    End Sub

    ''' <summary>
    ''' Called from Form1_Shown when member 1 is missing: downloads and imports the roster, then
    ''' asks for the user's number and writes WFILE again, replacing what Load stored.
    ''' </summary>
    Private Sub FirstTime()
        Dim strmessage = "This appears To be the first time this program has run On this device.  Please standby While we download And populate the data."
        MessageBox.Show(Me, strmessage)
        If FetchData() Then ImportData(WorkFolder & "tenmaster.csv")
        IO.File.Delete(WorkFolder & "tenmaster.csv")
        IO.File.Delete(WorkFolder & "tenmaster.csv.zip")
        Dim s As String
        Do
            s = InputBox("Enter your 10-10 number", "Ten-Ten Number").Trim
        Loop Until IsNumeric(s)
        Dim b64 As String = EncodeBase64(s)

        IO.File.WriteAllText(WFILE, b64)
        ProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Returns False when a line can't be imported; the roster from before is then put back.
    ''' </summary>
    Private Function ImportData(csvFile As String) As Boolean
        Dim tenten As String
        Dim callsign As String
        Dim expire As String
        Dim name As String
        Dim status As String


        Dim sql As String
        ProgressBar1.Value = 0
        ' Maximum is the total line count, but skipped lines don't advance the bar, so it may stop
        ' short of full.
        Dim content = IO.File.ReadAllLines(csvFile)
        ProgressBar1.Maximum = content.Length
        Dim line As String = ""
        Dim qth As String
        ' The connection is closed and the file deleted so each import replaces the whole roster
        ' instead of adding to it; a copy in DBFILE.bak lets a failed import put the old roster back.
        data.CloseConnection()
        data = Nothing
        If File.Exists(DBFILE) Then
            File.Copy(DBFILE, DBFILE & ".bak", True)
            File.Delete(DBFILE)
        End If

        data = New SQLiteData(DBFILE)

        data.OpenConnection()
        ' need to delete the data and create a new db


        sql = "Begin Transaction"  'Now add the records

        ' All inserts run in one transaction, so COMMIT writes them together and the ROLLBACK in
        ' Catch undoes every row.
        data.ExecuteNonQuery(sql)
        Try
            ' Every imported line needs at least 19 pipe-separated fields; a shorter one throws,
            ' and the Catch below then rolls the import back and restores the roster from before.
            For Each line In content
                ' Lines beginning with this literal are skipped and never inserted.
                If Not line.StartsWith("member@mail.example") Then
                    Dim splitline() As String = line.Split("|")
                    tenten = splitline(0)
                    callsign = splitline(1)
                    ' Only field 3 has its double quotes stripped; fields 0, 1, 12 and 18 are
                    ' stored as they are.
                    name = splitline(3).Replace("""", "")
                    expire = splitline(12)
                    status = splitline(18)
                    qth = ParseQTH(splitline)
                    'tenten,callsign,name,expire,status,qth
                    sql = "insert into members (ten,callsign,name,expire,status,qth) values(@tenten,@callsign,@name,@expire,@status,@qth)"
                    Dim cmd As SQLiteCommand = data.GetSQLCommand(sql)
                    cmd.Parameters.AddWithValue("@tenten", tenten)
                    cmd.Parameters.AddWithValue("@callsign", callsign)
                    cmd.Parameters.AddWithValue("@name", name)
                    cmd.Parameters.AddWithValue("@expire", expire)
                    cmd.Parameters.AddWithValue("@status", status)
                    cmd.Parameters.AddWithValue("@qth", qth)
                    cmd.ExecuteNonQuery()
                    ProgressBar1.Value += 1
                End If
            Next
            data.ExecuteNonQuery("COMMIT")
            data.CloseConnection()
        Catch ex As Exception
            ' line still holds the line being processed when the exception was thrown, so the
            ' message shows which one failed.
            MessageBox.Show(" an Error has ooccured" & vbCrLf & line)
            data.ExecuteNonQuery("ROLLBACK")
            data.CloseConnection()
            File.Copy(DBFILE & ".bak", DBFILE, True)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Prefers field 9 with quotes and spaces removed; if that comes out empty, for example a field
    ''' holding just two quotes, field 7 is returned unchanged.
    ''' </summary>
    Private Function ParseQTH(splitline() As String) As String
        Dim s As String
        If splitline(9).Replace("""", "").Trim = "" Then
            s = splitline(7)
        Else
            s = splitline(9).Replace("""", "").Trim
        End If

        Return s
    End Function

    ''' <summary>
    ''' Returns True once the roster is downloaded and extracted; on failure the message is shown here.
    ''' </summary>
    Private Function FetchData() As Boolean
        Try
            Me.Cursor = Cursors.AppStarting
            ' ExtractToDirectory throws when a file it would extract already exists, so the old
            ' CSV is removed first.
            If File.Exists(WorkFolder & "tenmaster.csv") Then File.Delete(WorkFolder & "tenmaster.csv")
            Dim frm As frmFileDonwloader = New frmFileDonwloader

            ' execute starts the download and Finished is polled with DoEvents, keeping the window
            ' responsive while this method waits.
            frm.execute(DataUrl, WorkFolder & "tenmaster.csv.zip", Me)
            Do While Not frm.Finished
                Application.DoEvents()
            Loop
            ZipFile.ExtractToDirectory(WorkFolder & "tenmaster.csv.zip", WorkFolder)
            ' The extracted file's creation time becomes the displayed update date and is written
            ' to data.t for the next start.
            DataUpdate = IO.File.GetCreationTime(WorkFolder & "tenmaster.csv").ToShortDateString
            IO.File.WriteAllText(WorkFolder & "data.t", DataUpdate)
            FetchData = True
        Catch ex As Exception
            MessageBox.Show("An exception has occured in the fetchdata Subroutine" & vbCrLf & ex.Message, "Excpetion Error", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            FetchData = False
        End Try

        Me.Cursor = Cursors.Default
    End Function

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Both labels show UTC, not local time.
        lblDate.Text = DateTime.UtcNow.ToShortDateString
        lblTime.Text = DateTime.UtcNow.ToLongTimeString & " UTC"
    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' A missing member 1 is taken as an empty roster; FirstTime imports it, and because
        ' ImportData closes the connection it is opened again.
        Dim sql As String = "select * from members where ten = 1"
        data.OpenConnection()
        Dim dt = data.GetDataTable(sql, "member")
        If dt.Rows.Count = 0 Then
            FirstTime()
            data.OpenConnection()
        End If


        UserTenTen = DecodeBase64(IO.File.ReadAllText(WFILE))
        sql = "select expire from members where ten=@tenten"
        Dim expireCmd As SQLiteCommand = data.GetSQLCommand(sql)
        expireCmd.Parameters.AddWithValue("@tenten", UserTenTen)
        ' ExecuteScalar returns the stored expiry; only the text before the first space is kept,
        ' so a value with a time part still parses as yyyy-MM-dd.
        UserExpireDate = expireCmd.ExecuteScalar().ToString.Split(" ")(0)
        ' Days is truncated, so a licence needs at least a full day left: an expiry 20 hours ahead
        ' gives 0 and counts as unlicensed.
        If DateTime.ParseExact(UserExpireDate, "yyyy-MM-dd", Nothing).Subtract(DateTime.Now).Days > 0 Then
            IsLicensed = True
        Else
            IsLicensed = False
        End If
        If Not IsLicensed Then
            Dim str As String = "Membership dues for 10-10 number " & UserTenTen & " Expired on " & UserExpireDate & ".  " &
                                "The program will Not perform any lookups until your dues are current.  Once you update your dues, it could take up to 7 days for the updated data to proagate back to this program. " &
                                "The data update will still function from the file menu"

            MessageBox.Show(str)
        End If
        data.CloseConnection()
    End Sub

    Private Sub UpdateDataToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateDataToolStripMenuItem.Click
        ' Same download-and-import sequence as Load's upgrade path, with the progress bar visible
        ' only while it runs.
        If HaveInternetConnection() Then
            ProgressBar1.Visible = True
            Me.Cursor = Cursors.WaitCursor
            Dim imported = FetchData() AndAlso ImportData(WorkFolder & "tenmaster.csv")
            IO.File.Delete(WorkFolder & "tenmaster.csv")
            IO.File.Delete(WorkFolder & "tenmaster.csv.zip")
            ProgressBar1.Value = 0
            ProgressBar1.Visible = False
            Me.Cursor = Cursors.Default
            If imported Then MessageBox.Show(Me, "Data import Is complete")
        Else
            Dim strError = "An internet connection to the Ten-Ten International server Is Not available at this time.  Please try again later"
            MessageBox.Show(Me, strError, "Network Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        ' Reads the user's own row; the About box gets callsign and number only when licensed,
        ' otherwise the word Unlicensed.
        Dim sql As String = "select * from members where ten=@tenten"
        data.OpenConnection()
        Dim cmd As SQLiteCommand = data.GetSQLCommand(sql)
        cmd.Parameters.AddWithValue("@tenten", UserTenTen)
        Dim dt As New DataTable("member")
        Using adapter As New SQLiteDataAdapter(cmd)
            adapter.Fill(dt)
        End Using
        data.CloseConnection()
        Dim row = dt.Rows(0)
        Dim StationCall As String = ""
        If IsLicensed Then
            StationCall = row("callsign").ToString & " " & row("ten").ToString
        Else
            StationCall = "Unlicensed"

        End If
        Dim box = New AboutBox(StationCall)

        box.ShowDialog(Me)
    End Sub

    Private Sub BackgroundColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackgroundColorToolStripMenuItem.Click
        Dim dlg As New ColorDialog
        dlg.Color = Me.BackColor
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Me.BackColor = dlg.Color
            ProgressBar1.BackColor = dlg.Color
            ' Stored as the ARGB integer text that Load converts back with CInt and FromArgb.
            SaveSetting(Application.ProductName, "Defaults", "Color", Me.BackColor.ToArgb.ToString)

        End If
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A minimized window reports off-screen coordinates, so it is restored before Top and Left
        ' are saved for Load.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        SaveSetting(Application.ProductName, "Defaults", "Top", Me.Top.ToString)
        SaveSetting(Application.ProductName, "Defaults", "Left", Me.Left.ToString)
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        DoSearch(txtSearch.Text)

    End Sub
    ''' <summary>
    ''' A leading '!' does a LIKE match on name with wildcards on both sides, so '!smi' becomes
    ''' '%smi%'; a numeric entry matches the ten column; anything else must equal callsign exactly.
    ''' </summary>
    Private Sub DoSearch(search As String)
        cboSearch.Visible = False
        cboSearch.Items.Clear()
        clearfields()
        data.OpenConnection()

        Dim s = "", line = ""
        Dim searchValue As String = search
        Dim row As DataRow
        If search.StartsWith("!") Then

            s = "select * from members where name Like @search"
            searchValue = "%" & search.Substring(1) & "%"
        Else
            If IsNumeric(search) Then
                s = "select * from members where ten=@search"
            Else
                s = "select * from members where callsign=@search"

            End If

        End If

        Dim cmd As SQLiteCommand = data.GetSQLCommand(s)
        cmd.Parameters.AddWithValue("@search", searchValue)
        Dim dt As New DataTable("member")
        Using adapter As New SQLiteDataAdapter(cmd)
            adapter.Fill(dt)
        End Using
        ' One row fills the labels; several fill cboSearch as 'ten,callsign,name' entries to pick
        ' from; none shows a message.
        If dt.Rows.Count = 1 Then
            row = dt.Rows(0)
            TenTenValueLabel.Text = row("ten").ToString
            lblCall.Text = row("callsign").ToString
            lblName.Text = row("name").ToString
            ' Status 2 shows the silent key label, matching the code GetStatus names Silent Key.
            SilentKeyLabel.Visible = CInt(row("status")) = 2
            lblExpire.Text = row("expire").ToString
            QthValueLabel.Text = row("qth").ToString
        Else
            If dt.Rows.Count > 1 Then
                For Each row In dt.Rows
                    line = row("ten").ToString & "," & row("callsign").ToString & "," & row("name").ToString
                    cboSearch.Items.Add(line)
                Next
                cboSearch.Visible = True
            Else
                MessageBox.Show(Me, "No record found")
            End If
        End If

        data.CloseConnection()
        txtSearch.Clear()
    End Sub
    Private Sub clearfields()
        lblCall.Text = ""
        TenTenValueLabel.Text = ""
        SilentKeyLabel.Visible = False
        lblName.Text = ""
        lblExpire.Text = ""
        QthValueLabel.Text = ""
    End Sub
    ''' <summary>
    ''' Maps a stored status code to its label; any code not listed, such as 5, gives Unassigned.
    ''' </summary>
    Private Function GetStatus(status As Integer) As String
        Dim s As String = ""
        Select Case status
            Case 1
                s = "Regular Member"
            Case 2
                s = "Silent Key"
            Case 3
                s = "Inactive"
            Case 4
                s = "Electronic Member"
            Case 8
                s = "Member Removed"
            Case Else
                s = "Unassigned"

        End Select
        Return s
    End Function

    Private Sub txtSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles txtSearch.KeyUp
        If e.KeyCode = Keys.Enter Then
            DoSearch(txtSearch.Text)
        End If
    End Sub

    Private Function IsOnScreen(form As Form) As Boolean
        Dim screens() As Screen = Screen.AllScreens
        For Each screen As Screen In screens
            Dim formRectangle As New Rectangle(form.Left, form.Top, form.Width, form.Height)

            ' Contains requires the full rectangle, so a window straddling two monitors counts as
            ' off-screen.
            If screen.WorkingArea.Contains(formRectangle) Then
                Return True
            End If
        Next

        Return False
    End Function

    Private Sub cboSearch_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSearch.SelectedIndexChanged
        ' The first comma field is the number, so '1234,K1AB,Name' gives '1234' and DoSearch takes
        ' the numeric path back to a single row.
        Dim s = CStr(cboSearch.SelectedItem).Split(",")(0)
        DoSearch(s)
    End Sub

    ''' <summary>
    ''' Writes every callsign in number order as one unbroken string of six-character fields: 'K1AB'
    ''' becomes 'K1AB' plus two spaces, and silent keys (status 2) are lowercased.
    ''' </summary>
    Private Sub Export1010txtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Export1010txtToolStripMenuItem.Click
        Dim sql = "Select * from members order by ten"
        Dim sb As New Text.StringBuilder
        Dim dt As New DataTable
        Dim s As String
        data.OpenConnection()
        dt = data.GetDataTable(sql, "callsigns")
        For Each row As DataRow In dt.Rows
            s = row("callsign").ToString.PadRight(6, " "c)
            If row("status") = 2 Then
                sb.Append(s.ToLower)
            Else
                sb.Append(s)
            End If
        Next
        data.CloseConnection()
        Dim dlg As New SaveFileDialog
        ' Off Windows the backslashes become the system's separator, so the folder sits below the working folder.
        Dim exportFile = "c:\win1010\1010.txt".Replace("\"c, Path.DirectorySeparatorChar)
        Directory.CreateDirectory(Path.GetDirectoryName(exportFile))
        ' Keeps one earlier export as .bak, deleting the older backup first because File.Move
        ' fails when its target exists.
        If File.Exists(exportFile & ".bak") Then File.Delete(exportFile & ".bak")
        If File.Exists(exportFile) Then File.Move(exportFile, exportFile & ".bak")
        File.WriteAllText(exportFile, sb.ToString)
        MessageBox.Show(Me, "File has been saved to " & exportFile)

    End Sub
End Class
