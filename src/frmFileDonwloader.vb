' Shows a progress window while WebClient downloads a file in the background. The execute method
' positions and shows the form, records the start time and starts the download, then returns at
' once. Progress events set TotalBytes and Bytes, and the Bytes setter works out the speed and
' time left. When the download ends, the completion handler logs the outcome, sets Finished to
' True and disposes the form, so callers can poll Finished.
Imports System.IO
Imports System.Net
Imports System.Threading
Imports System.ComponentModel

Public Class frmFileDonwloader
    Public Finished As Boolean = False
    Dim StartTime As Date
    Private WithEvents wc As New WebClient
    Private mtotalbytes As Long = 0
    Private mBytes As Long = 0
    Private mTransferSpeed As Long
    Private mTimeRemaining As Long

    Property TotalBytes As Long
        Get
            Return mtotalbytes
        End Get
        Set(value As Long)
            ' The label is rewritten only when the reported total changes, because progress events
            ' keep sending the same value.
            If Not value = mtotalbytes Then
                mtotalbytes = value
                lblTotal.Text = mtotalbytes.ToString
            Else
                'totalbytes unchanged
            End If
        End Set
    End Property
    Property Bytes As Long
        Get
            Return mBytes
        End Get
        Set(value As Long)
            Dim RemainingBytes As Long
            mBytes = value
            lblDownload.Text = mBytes.ToString
            RemainingBytes = mtotalbytes - mBytes
            Dim Duration As TimeSpan = Date.Now.Subtract(StartTime)
            ' Before the clock has moved past StartTime the speed is left as it was.
            If Duration.TotalSeconds > 0 Then Me.TransferSpeed = Convert.ToInt64(mBytes / Duration.TotalSeconds)
            ' Speed is an average since StartTime. For example, 600000 bytes after 4 seconds gives
            ' 150000 bytes per second, and 300000 bytes remaining then gives 2 seconds left. A
            ' zero speed shows 0 seconds left instead of dividing by zero.
            If mTransferSpeed > 0 Then
                Me.TimeRemaining = Convert.ToInt64(RemainingBytes / mTransferSpeed)
            Else
                Me.TimeRemaining = 0
            End If
        End Set
    End Property
    Property TransferSpeed As Long
        Get
            Return mTransferSpeed
        End Get
        Set(value As Long)
            mTransferSpeed = value
            Me.lblSpeed.Text = String.Format("{0:000.000}", mTransferSpeed / 1000) & " K/bytes per second"

        End Set
    End Property
    Property TimeRemaining As Long
        Get
            Return mTimeRemaining
        End Get
        Set(value As Long)
            mTimeRemaining = value
            lblRemain.Text = TimeString(value)
        End Set
    End Property

    ''' <summary>
    ''' Uses integer division to split seconds into hours, minutes and seconds. For example, 3725
    ''' gives 1 hour, 62 - 60 = 2 minutes and 5 seconds, shown as 01:02:05.
    ''' </summary>
    Function TimeString(ByVal seconds As Long)
        Dim minutes, hours, secs
        secs = seconds
        hours = Convert.ToInt32(secs \ 3600)
        minutes = (Convert.ToInt32(secs \ 60)) - hours * 60
        secs = Convert.ToInt32(secs Mod 60)
        If secs = 60 Then
            minutes += 1
            secs = 0
        End If
        If minutes = 60 Then
            minutes = 0
            hours += 1
        End If
        Return String.Format("{0:00}:{1:00}:{2:00}", hours, minutes, secs)
    End Function

    ''' <summary>
    ''' Returns True once the download has started, not when it finishes; completion is signalled
    ''' through Finished.
    ''' </summary>
    Function execute(struri As String, filepath As String, parent As Form) As Boolean
        Finished = False
        CenterFormInParent()
        Me.Show()
        Dim source As New Uri(struri)
        Dim destinationFile As String = Path.GetFileName(source.AbsoluteUri)
        Dim fullDestination As String = Path.Combine(filepath, destinationFile)
        TextBox1.Text &= struri & Environment.NewLine
        TextBox1.Refresh()
        StartTime = Date.Now
        wc.DownloadFileAsync(source, filepath)
        Return True
    End Function
    Private Sub wc_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles wc.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        TotalBytes = e.TotalBytesToReceive
        Bytes = e.BytesReceived
    End Sub

    ''' <summary>
    ''' Runs after success, failure or cancellation. Any error message is appended first, and the
    ''' last line depends only on e.Cancelled.
    ''' </summary>
    Private Sub wc_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        ProgressBar1.Value = 0
        If e.Error IsNot Nothing Then
            TextBox1.Text &= e.Error.Message & Environment.NewLine
        End If

        If e.Cancelled Then
            TextBox1.Text &= "Download cancelled." & Environment.NewLine
        Else
            TextBox1.Text &= "Download complete." & Environment.NewLine
        End If
        TextBox1.Refresh()
        ' The short pause leaves the final log line on screen before Finished is set and the form
        ' is disposed.
        System.Threading.Thread.Sleep(300)
        Finished = True
        Me.Dispose()
    End Sub

    Private Sub frmFileDonwloader_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = Form1.BackColor
        Me.ForeColor = Form1.ForeColor
        ' ServicePointManager settings apply to the whole process, so this limits all later
        ' requests to TLS 1.1 and 1.2.
        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls11 Or SecurityProtocolType.Tls12
    End Sub
    Sub CenterFormInParent()
        ' Skips positioning when the default Form1 instance does not exist yet, so that reading
        ' Form1 does not create it.
        If My.Forms.m_Form1 Is Nothing Then
            Exit Sub
        End If
        Dim ParentCenterPoint As Point
        Dim x As Integer
        Dim y As Integer
        ' For example, Form1 at Left 100 and 800 wide with a 400-wide dialog gives x = 100 + 200 =
        ' 300.
        x = Form1.Left + ((Form1.Width - Me.Width) / 2)
        y = Form1.Top + ((Form1.Height - Me.Height) / 2)
        ParentCenterPoint = New Point(x, y)
        Me.Location = ParentCenterPoint
    End Sub

End Class
