Imports mlup

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test gets a fresh work folder from Ui.Run, and the assembly attribute keeps the tests
''' sequential because they share Ui's module state and UI thread.
''' </summary>
Public Class StartTests
    <Fact>
    Sub FirstStart_AsksNumberAgainUntilNumeric_DownloadsRoster_AndRefusesExpiredDues()
        Ui.Run(
            Sub()
                ' The empty answer and "K1ABC" are refused as not numeric, so the number is asked
                ' for again; Assert.Empty then shows that every queued answer was used.
                For Each answer In {"", "K1ABC", "1", "1"}
                    Answers.Enqueue(answer)
                Next
                Dim main = Start()
                Assert.Empty(Answers)
                ' The chosen number is stored in WFILE as base64.
                Assert.Equal("1", DecodeBase64(File.ReadAllText(WFILE)))
                Assert.StartsWith("This appears To be the first time", Seen(0))
                ' A first start downloads the served roster: five rows, and a parseable date in
                ' lblUpdate that is also written to data.t.
                Assert.Equal(5L, Count("select count(*) from members"))
                Assert.True(Date.TryParse(main.lblUpdate.Text, Nothing))
                Assert.Equal(main.lblUpdate.Text, File.ReadAllText(WorkFolder & "data.t"))
                ' Member 1's dues in the served roster ended 2025-06-30, so the title says
                ' Unlicensed, the dues message follows the first-start one, and Panel1 is
                ' disabled.
                Assert.Equal("Ten-Ten  Lookup Utility Unlicensed", main.Text)
                Assert.StartsWith("Membership dues for 10-10 number 1 Expired on 2025-06-30.", Seen(1))
                Assert.False(main.Panel1.Enabled)
                ' The form's clock fills lblTime only after it is shown, so the test waits for the
                ' " UTC" ending instead of reading the label at once.
                WaitFor(Function() main.lblTime.Text.EndsWith(" UTC"))
                Assert.Equal(Date.UtcNow.ToShortDateString, main.lblDate.Text)
            End Sub)
    End Sub

    <Fact>
    Sub SecondStart_OpensOnStoredNumberAndRoster_WithoutAskingOrDownloading()
        Ui.Run(
            Sub()
                ' A stored number and a seeded database mean nothing is asked or downloaded:
                ' despite the unreachable DataUrl, no connection message appears, both rows
                ' remain, and the only message is number 2's dues.
                Seed("2", "1|K1ABC|Alice Smith|2025-06-30|1|Hartford CT", "2|W2DEF|Bob Smithers|2026-01-31|4|Troy, NY")
                File.WriteAllText(WorkFolder & "data.t", "1/2/2026")
                DataUrl = Unreachable
                Dim main = Start()
                Assert.Equal("1/2/2026", main.lblUpdate.Text)
                Assert.Equal("2", main.UserTenTen)
                Assert.Equal(2L, Count("select count(*) from members"))
                Assert.StartsWith("Membership dues for 10-10 number 2 Expired on 2026-01-31.", Assert.Single(Seen))
            End Sub)
    End Sub

    ''' <summary>
    ''' Dues must run more than a whole day past now; the About box names the station only then.
    ''' </summary>
    <Theory>
    <InlineData(1, False, " Unlicensed", "Unlicensed")>
    <InlineData(3, True, " Licensed to TenTen # 1", "K1ABC 1")>
    Sub MembershipCheck_DecidesTitlePanelAndAboutBox(daysAhead As Integer, licensed As Boolean, title As String, station As String)
        Ui.Run(
            Sub()
                ' Expiry is midnight daysAhead days from today; with 1 it is tomorrow at 00:00,
                ' less than a day ahead of any time today, so the member is refused.
                Seed("1", "1|K1ABC|Alice Smith|" & Date.Today.AddDays(daysAhead).ToString("yyyy-MM-dd") & " 00:00:00|1|Hartford CT")
                Dim main = Start()
                Assert.Equal("Ten-Ten  Lookup Utility" & title, main.Text)
                Assert.Equal(licensed, main.Panel1.Enabled)
                ' Only the refused case shows a message at start; clearing Seen leaves the About
                ' box's station text as its single entry.
                Assert.Equal(licensed, Seen.Count = 0)
                Seen.Clear()
                main.AboutToolStripMenuItem.PerformClick()
                Assert.Equal(station, Assert.Single(Seen))
            End Sub)
    End Sub

    <Fact>
    Sub OlderDatabase_GetsQthColumn_AndIsImportedAgainOnlyWhenServerAnswers()
        ' The whole start runs twice, each time in its own fresh folder: first with the server
        ' unreachable, then with it answering.
        For Each reachable In {False, True}
            Ui.Run(
                Sub()
                    Seed("1", "1|K1ABC|Alice Smith|2025-06-30|1|")
                    data.OpenConnection()
                    ' Dropping qth makes the database look like an older one, and the start adds
                    ' the column back in both cases.
                    data.ExecuteNonQuery("alter table members drop column qth")
                    data.CloseConnection()
                    If Not reachable Then DataUrl = Unreachable
                    Start()
                    Assert.True(data.CheckForColumn("qth", "members"))
                    If reachable Then
                        Assert.Equal("Data import Is complete", Seen(0))
                        ' When the server answers, all five served rows are imported with a qth;
                        ' otherwise the single seeded row is kept and a no-connection message is
                        ' shown.
                        Assert.Equal(5L, Count("select count(*) from members where qth is not null"))
                    Else
                        Assert.StartsWith("An internet connection to the Ten-Ten International server Is Not available", Seen(0))
                        Assert.Equal(1L, Count("select count(*) from members"))
                    End If
                End Sub)
        Next
    End Sub
End Class
