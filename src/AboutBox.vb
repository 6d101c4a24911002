''' <summary>
''' Shows the program's name and version and the station it is licensed to: "callsign number", or
''' "Unlicensed".
''' </summary>
Public Class AboutBox
    Public Sub New(StationCall As String)
        InitializeComponent()
        Me.Text = "About " & Application.ProductName
        lblProduct.Text = Application.ProductName & " " & My.Application.Info.Version.ToString
        lblStation.Text = StationCall
    End Sub
End Class
