Imports System.Drawing
Imports System.Reflection
Imports mlup

''' <summary>
''' Each test drives Form1 inside Ui.Run, so Ui's timer answers every dialog and records its text in
''' Seen, and all open forms are disposed when the steps end.
''' </summary>
Public Class MainWindowTests
    <Fact>
    Sub Search_FindsByCallsignNumberOrNamePart_AndSaysWhenNothingMatches()
        Ui.Run(
            Sub()
                Dim main = StartWithRoster()
                ' A callsign search through the button fills the ten number, call, name, expiry
                ' and QTH labels, and then empties the search box.
                main.txtSearch.Text = "W2DEF"
                Invoke(main, "btnSearch_Click", main.btnSearch, EventArgs.Empty)
                Assert.Equal({"2", "W2DEF", "Bob Smithers", "2026-01-31", "Troy, NY"},
                             {main.TenTenValueLabel.Text, main.lblCall.Text, main.lblName.Text, main.lblExpire.Text, main.QthValueLabel.Text})
                Assert.False(main.SilentKeyLabel.Visible)
                Assert.Equal("", main.txtSearch.Text)

                ' A bare "3" is looked up as a ten number, and Enter in the box runs the same
                ' search; number 3's record turns SilentKeyLabel on, unlike number 2's.
                main.txtSearch.Text = "3"
                Invoke(main, "txtSearch_KeyUp", main.txtSearch, New KeyEventArgs(Keys.Enter))
                Assert.Equal("N3GHI", main.lblCall.Text)
                Assert.Equal("Erie PA", main.QthValueLabel.Text)
                Assert.True(main.SilentKeyLabel.Visible)

                ' A leading "!" searches by part of the name, so both names containing SMITH are
                ' listed in cboSearch as "ten,callsign,name", and choosing an item loads that
                ' member.
                Invoke(main, "DoSearch", "!SMITH")
                Assert.Equal({"1,K1ABC,Alice Smith", "2,W2DEF,Bob Smithers"}, main.cboSearch.Items.Cast(Of String))
                Assert.True(main.cboSearch.Visible)
                main.cboSearch.SelectedIndex = 1
                Assert.Equal("Bob Smithers", main.lblName.Text)

                ' When nothing matches, a message box reports it and the shown fields are cleared.
                Invoke(main, "DoSearch", "ZZ9ZZ")
                Assert.Equal("No record found", Seen.Last())
                Assert.Equal("", main.lblName.Text)
            End Sub)
    End Sub

    <Fact>
    Sub UpdateData_ReplacesRosterWhenServerAnswers_AndKeepsItWhenNotOrWhenTheDownloadFails()
        Ui.Run(
            Sub()
                Dim main = StartWithRoster()
                ' The table is emptied and data.t is removed first, so the test can show that an
                ' update that cannot connect restores neither of them.
                data.OpenConnection()
                data.ExecuteNonQuery("delete from members")
                data.CloseConnection()
                File.Delete(WorkFolder & "data.t")
                DataUrl = Unreachable
                main.UpdateDataToolStripMenuItem.PerformClick()
                Assert.StartsWith("An internet connection to the Ten-Ten International server Is Not available", Seen.Last())
                Assert.Equal(0L, Count("select count(*) from members"))
                Assert.False(File.Exists(WorkFolder & "data.t"))

                ' With the server answering, all five served rows are imported, data.t holds the
                ' same text as lblUpdate, and the progress bar is hidden again.
                DataUrl = ServerUrl
                main.UpdateDataToolStripMenuItem.PerformClick()
                Assert.Equal("Data import Is complete", Seen.Last())
                Assert.Equal(5L, Count("select count(*) from members"))
                Assert.Equal(main.lblUpdate.Text, File.ReadAllText(WorkFolder & "data.t"))
                Assert.False(main.ProgressBar1.Visible)

                ' The server answers an unknown path with 404, so the download throws inside
                ' fetchdata and the five imported rows are kept.
                DataUrl = ServerUrl.Replace("tenmaster.csv.zip", "missing.zip")
                main.UpdateDataToolStripMenuItem.PerformClick()
                Assert.StartsWith("An exception has occured in the fetchdata Subroutine", Seen.Last())
                Assert.Equal(5L, Count("select count(*) from members"))

                DataUrl = ServerUrl
                ' A trailing empty line in the served CSV makes the import report an error while
                ' leaving the five rows; the Finally restores the file even if the click throws,
                ' so later runs get the original roster.
                Dim roster = Path.Combine(Path.GetDirectoryName(GetType(ClubServer.ClubServer).Assembly.Location), "tenmaster.csv")
                Dim served = File.ReadAllText(roster)
                File.AppendAllText(roster, vbLf)
                Try
                    main.UpdateDataToolStripMenuItem.PerformClick()
                Finally
                    File.WriteAllText(roster, served)
                End Try
                Assert.StartsWith(" an Error has ooccured", Seen.Last())
                Assert.Equal(5L, Count("select count(*) from members"))
            End Sub)
    End Sub

    <Fact>
    Sub Export_WritesPaddedCallsignsInNumberOrder_KeepingTheFileBefore()
        Ui.Run(
            Sub()
                Dim main = StartWithRoster()
                Directory.CreateDirectory("c:/win1010")
                ' A 1010.txt is written first, so the test can show that the export moves it to
                ' 1010.txt.bak.
                File.WriteAllText("c:/win1010/1010.txt", "before")
                main.Export1010txtToolStripMenuItem.PerformClick()
                ' Each callsign is padded to six characters in ten-number order, with case kept as
                ' stored: "K1ABC" becomes "K1ABC ", while "KB4JKL" already has six characters and
                ' runs straight into "AA5MN ".
                Assert.Equal("K1ABC W2DEF n3ghi KB4JKLAA5MN ", File.ReadAllText("c:/win1010/1010.txt"))
                Assert.Equal("before", File.ReadAllText("c:/win1010/1010.txt.bak"))
                Assert.Equal("File has been saved to c:/win1010/1010.txt", Seen.Last())
            End Sub)
    End Sub

    <Fact>
    Sub BackgroundColorAndPosition_AreRestoredOnTheNextStart_OrMovedOnScreen()
        Ui.Run(
            Sub()
                Dim main = StartWithRoster()
                ' Ui's timer puts PickColor into the colour dialog, and the chosen colour is
                ' applied to both the form and the progress bar.
                PickColor = Color.FromArgb(255, 10, 120, 200)
                main.BackgroundColorToolStripMenuItem.PerformClick()
                Assert.Equal(PickColor.ToArgb, main.BackColor.ToArgb)
                Assert.Equal(PickColor.ToArgb, main.ProgressBar1.BackColor.ToArgb)
                main.Location = New Point(150, 120)
                main.Close()

                ' Closing saved the colour and position, and the next start restores both.
                main = Start()
                Assert.Equal(PickColor.ToArgb, main.BackColor.ToArgb)
                Assert.Equal(New Point(150, 120), main.Location)
                main.Location = New Point(-5000, -5000)
                main.Close()

                ' A saved position far off every screen is not restored; the form opens at 100,100
                ' instead.
                Assert.Equal(New Point(100, 100), Start().Location)
            End Sub)
    End Sub

    <Fact>
    Sub Exit_ClosesDatabaseAndWindow_SavingPosition()
        Ui.Run(
            Sub()
                Dim main = StartWithRoster()
                main.Location = New Point(140, 130)
                ' The connection is opened first so the test can show that Exit closes it;
                ' SQLiteData keeps isOpen private, so it is read by reflection.
                data.OpenConnection()
                main.ExitToolStripMenuItem.PerformClick()
                Assert.True(main.IsDisposed)
                Assert.False(CBool(GetType(SQLiteData).GetField("isOpen", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(data)))
                ' Exit stores Top and Left as strings under Defaults in the product's settings.
                Assert.Equal("130", GetSetting(Application.ProductName, "Defaults", "Top"))
                Assert.Equal("140", GetSetting(Application.ProductName, "Defaults", "Left"))
            End Sub)
    End Sub
End Class
