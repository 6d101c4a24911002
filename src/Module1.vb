' Holds program-wide settings: the working folder, the database and working file paths built from
' it, the shared SQLiteData instance and the roster download address. It also provides UTF-8
' Base64 helpers and a check that the download host can be reached.
Imports System.Text

Module Module1

    ''' <summary>
    ''' The path ends with a backslash because DBFILE and WFILE are made by appending a file name
    ''' directly.
    ''' </summary>
    Public WorkFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) & "\mlup\"
    Public DBFILE As String = WorkFolder & "mlup1.db"
    Public WFILE As String = WorkFolder & "mlup.t"
    Public data As SQLiteData
    ''' <summary>
    ''' Where the roster is downloaded from: MLUP_DATA_URL when it is set, else the club's server.
    ''' </summary>
    Public DataUrl As String = If(Environment.GetEnvironmentVariable("MLUP_DATA_URL"), "https://www.ten-ten.org/download/tenmaster.csv.zip")

    Public UserExpireDate As String = ""

    Function EncodeBase64(input As String) As String
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(input)
        Return System.Convert.ToBase64String(byteArray)
    End Function

    Function DecodeBase64(input As String) As String
        Dim byteArray As Byte() = System.Convert.FromBase64String(input)
        Return Encoding.UTF8.GetString(byteArray)
    End Function

    Function HaveInternetConnection() As Boolean
        Try
            ' Only the host part of DataUrl is pinged. A malformed URL, a ping error or no reply
            ' all give False instead of an exception.
            Return My.Computer.Network.Ping(New Uri(DataUrl).Host)
        Catch
            Return False
        End Try
    End Function
End Module
