Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.BibTests

''' <summary>The entry, start and result lists, handed to the report-engine stand-in and shown in the preview.</summary>
Public Class ListTests

    ''' <summary>The four men with BIBs 1 to 4 drawn; run 1 timed for three of them, DUPONT out.</summary>
    Friend Shared Sub RaceWithTimes()
        Dim bibs = RaceWithCompetitors()
        bibs.txtLimit1.Text = "2"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim conn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        clsDB.DoSQL(conn, "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 61.25, txtR1FT = '1:01.25', numT1T = 61.25, txtT1T = '1:01.25', numT1R = 1, txtR1SToD = '10:00:00.00' WHERE txtLstName = 'MEIER'")
        clsDB.DoSQL(conn, "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 62.5, txtR1FT = '1:02.50', numT1T = 62.5, txtT1T = '1:02.50', numT1R = 2, txtR1SToD = '10:01:00.00' WHERE txtLstName = 'HUBER'")
        clsDB.DoSQL(conn, "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 64.0, txtR1FT = '1:04.00', numT1T = 64.0, txtT1T = '1:04.00', numT1R = 3, txtR1SToD = '10:02:00.00' WHERE txtLstName = 'ROSSI'")
        clsDB.DoSQL(conn, "UPDATE tabCom SET txtStatus1 = 'DNF1', txtStatusT = 'DNF1', numR1Sort = 2, txtR1SToD = '10:03:00.00' WHERE txtLstName = 'DUPONT'")
        conn.Close()
    End Sub

    ''' <summary>Presses each button and returns what the preview shows after it.</summary>
    Friend Shared Function Press(ByVal preview As Control, ParamArray buttons As Button()) As List(Of String)
        Dim shown As New List(Of String)
        For Each b In buttons
            preview.Text = ""
            b.PerformClick()
            shown.Add(preview.Text)
        Next
        Return shown
    End Function

    <Fact>
    Public Sub EntryListsShowEveryCompetitor()
        RaceWithTimes()
        Dim list = OpenScreen(Of frmEntryList)(frmMain.enumWindows.EntryList)
        Dim shown = Press(list.llpcPrintEntryList, list.btnELPoints, list.btnELNationAZ, list.btnELNationRnk, list.btnELPageNation, list.btnELLabel1, list.btnELLabel2, list.btnELLabel3, list.btnELNationList)
        For Each page In shown
            Assert.Contains("SpoRes.DEMO = False", page)
            Assert.Contains("HUBER Anton", page)
            Assert.Contains("[Race]", page)
        Next
        Assert.True(shown(0).IndexOf("MEIER Beat") < shown(0).IndexOf("HUBER Anton"))
        Assert.Contains("[Nations]", shown(7))
    End Sub

End Class
