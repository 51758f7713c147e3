''' <summary>
''' The data rules the jobs rest on, run through clsMDBConn on a fresh database.
''' </summary>
Public Class DataTests
    Private ReadOnly conn As New clsMDBConn

    <Fact>
    Public Sub DebtorLogonMatchesOnlyAnOpenSessionOfThatPC()
        Ui.Run(Sub() Ui.Reset())
        Assert.True(conn.CreateNewSessionDebtor("Ann", "PC1", 123, 1, 0, 0, "Admin"))
        Assert.True(conn.UploadtimeInTempDebtors("123", 60, 2.5, "PC1", 1500000, 0, 1, 0))
        Assert.Equal("Yes,60,1500000,0,1", conn.logonnDebtor("123", "PC1"))
        Assert.StartsWith("Yes,", conn.logonnDebtor("123", "pc1"))
        Assert.Equal("No,0", conn.logonnDebtor("124", "PC1"))
        Assert.Equal("No,0", conn.logonnDebtor("123", "PC2"))
        Assert.True(conn.SetLoggedOffInTempDebtor("123", 1))
        Assert.Equal("No,0", conn.logonnDebtor("123", "PC1"))
    End Sub

    <Fact>
    Public Sub LaptopSessionIsRefusedAtTheClientLogon()
        Ui.Run(Sub() Ui.Reset())
        Assert.True(conn.updatePCNameandPosition("LAP1", "11", "btn11", "1", "1", "127.0.0.1"))
        Assert.True(conn.InsertLaptopIDinTblPCs("55", "11"))
        Assert.True(conn.CreateNewSessionDebtor("Bob", "LAP1", 55, 1, 0, 0, "Admin"))
        Assert.Equal("No,0", conn.logonnDebtor("55", "LAP1"))
    End Sub

    <Fact>
    Public Sub ShiftStartsAndEnds()
        Ui.Run(Sub() Ui.Reset())
        Assert.Equal(2, conn.CheckStatusofLatestShift())
        Assert.True(conn.StartNewShift(Now, "Admin"))
        Assert.Equal(0, conn.CheckStatusofLatestShift())
        Assert.Equal(1, CInt(conn.getHighestShiftNo()))
        Assert.True(conn.EndShift("1", Now, "Admin"))
        Assert.Equal(1, conn.CheckStatusofLatestShift())
    End Sub

    <Fact>
    Public Sub LatestSessionOfAPCIsTheHighestID()
        Ui.Run(Sub() Ui.Reset())
        conn.CreateNewSessionDebtor("First", "PC1", 11, 1, 0, 0, "Admin")
        conn.CreateNewSessionDebtor("Second", "PC1", 12, 1, 0, 0, "Admin")
        conn.CreateNewSessionDebtor("Other", "PC2", 13, 1, 0, 0, "Admin")
        Dim latest() As String = conn.getlatestDebtorNameID("PC1")
        Assert.Equal("12", latest(0))
        Assert.Equal("Second", latest(2))
    End Sub

    <Fact>
    Public Sub UnpaidAccountShowsTimeAsHhMmSsAndTotals()
        Ui.Run(Sub() Ui.Reset())
        conn.CreateNewSessionDebtor("Ann", "PC1", 123, 1, 0, 0, "Admin")
        conn.UploadtimeInTempDebtors("123", 3725, 7.5, "PC1", 2500000, 0, 0, 1.25)
        Dim row As DataRow = conn.getDSunpaidAccts().Tables(0).Rows(0)
        Assert.Equal("01:02:05", row("TimeUsed"))
        Assert.Equal("2.5", row("MMMegabytes"))
        Assert.Equal("8.75", row("TotalCost"))
        Assert.Equal(7.5, CDbl(row("CCCost")))
    End Sub
End Class
