''' <summary>
''' The data rules the jobs rest on, run through clsMDBConn on a fresh database.
''' </summary>
Public Class DataTests
    ''' <summary>
    ''' xUnit creates a new class instance for each test, so each fact gets its own clsMDBConn.
    ''' </summary>
    Private ReadOnly conn As New clsMDBConn

    <Fact>
    Public Sub DebtorLogonMatchesOnlyAnOpenSessionOfThatPC()
        Ui.Run(Sub() Ui.Reset())
        Assert.True(conn.CreateNewSessionDebtor("Ann", "PC1", 123, 1, 0, 0, "Admin"))
        Assert.True(conn.UploadtimeInTempDebtors("123", 60, 2.5, "PC1", 1500000, 0, 1, 0))
        ' The reply echoes the uploaded values: 60 and 1500000, then 0 and 1, which are the sixth
        ' and seventh arguments passed to UploadtimeInTempDebtors.
        Assert.Equal("Yes,60,1500000,0,1", conn.logonnDebtor("123", "PC1"))
        ' The PC name match ignores case.
        Assert.StartsWith("Yes,", conn.logonnDebtor("123", "pc1"))
        Assert.Equal("No,0", conn.logonnDebtor("124", "PC1"))
        ' The right password on another PC is refused: a session is bound to its PC.
        Assert.Equal("No,0", conn.logonnDebtor("123", "PC2"))
        Assert.True(conn.SetLoggedOffInTempDebtor("123", 1))
        ' Once the session is flagged logged off, the same password and PC are refused.
        Assert.Equal("No,0", conn.logonnDebtor("123", "PC1"))
    End Sub

    <Fact>
    Public Sub LaptopSessionIsRefusedAtTheClientLogon()
        Ui.Run(Sub() Ui.Reset())
        ' The fifth argument "1" marks LAP1 as a laptop, and laptop ID 55 is then tied to box 11.
        Assert.True(conn.updatePCNameandPosition("LAP1", "11", "btn11", "1", "1", "127.0.0.1"))
        Assert.True(conn.InsertLaptopIDinTblPCs("55", "11"))
        Assert.True(conn.CreateNewSessionDebtor("Bob", "LAP1", 55, 1, 0, 0, "Admin"))
        ' A laptop session cannot log on through the client request, even with its own ID and PC.
        Assert.Equal("No,0", conn.logonnDebtor("55", "LAP1"))
    End Sub

    <Fact>
    Public Sub ShiftStartsAndEnds()
        Ui.Run(Sub() Ui.Reset())
        ' 2 means no shift exists yet, 0 an open shift and 1 an ended one.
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
        ' Index 0 is the password and index 2 the customer name. PC1's newer session (12) wins and
        ' PC2's is ignored.
        Dim latest() As String = conn.getlatestDebtorNameID("PC1")
        Assert.Equal("12", latest(0))
        Assert.Equal("Second", latest(2))
    End Sub

    <Fact>
    Public Sub UnpaidAccountShowsTimeAsHhMmSsAndTotals()
        Ui.Run(Sub() Ui.Reset())
        conn.CreateNewSessionDebtor("Ann", "PC1", 123, 1, 0, 0, "Admin")
        ' 3725 s is 1 h 2 min 5 s, shown as "01:02:05". 2500000 bytes is 2.5 MB. The total is 7.5
        ' plus the last argument 1.25, which gives 8.75.
        conn.UploadtimeInTempDebtors("123", 3725, 7.5, "PC1", 2500000, 0, 0, 1.25)
        Dim row As DataRow = conn.getDSunpaidAccts().Tables(0).Rows(0)
        Assert.Equal("01:02:05", row("TimeUsed"))
        Assert.Equal("2.5", row("MMMegabytes"))
        Assert.Equal("8.75", row("TotalCost"))
        Assert.Equal(7.5, CDbl(row("CCCost")))
    End Sub

    <Fact>
    Public Sub WritesLeaveTheConnectionUsableForTheNextCall()
        ' The same conn serves every write and read in turn, so each call must leave the
        ' connection ready for the next.
        Ui.Run(Sub()
                   Ui.Reset()
                   Assert.True(conn.AddnewProductsandPrices("Tea", "Drinks", "5", "0"))
                   Dim id As String = CStr(conn.getDSProductsandPrices.Tables(0).Rows(0)("ID"))
                   Assert.True(conn.EditProductsandPrices("Tea", "Drinks", "6", id, "0"))
                   Assert.True(conn.DeleteProductsandPrices(id))
                   Assert.True(conn.AddnewEmployee("Sue", "pw", "Sue Smith"))
                   Assert.Equal("True", conn.savePSWDServer("new", "Sue"))
                   Assert.Equal("new", conn.getPSWDserver("Sue"))
                   Assert.True(conn.AddnewContracttimeandcost("1 hour", "3600", "-1", "10", "Contract", "Admin", "0", "0"))
                   id = CStr(conn.getDSContracttimeandCost.Tables(0).Rows(0)("ID"))
                   Assert.True(conn.EditContractTimeandCost("30", "5", "Half hour", id, "0"))
                   Assert.True(conn.DeleteContractTimeCost(id))
                   Assert.True(conn.EditCompanyDetails("Cafe", "", "", "", "", "", "", "", "", "Admin"))
                   Assert.Equal("Cafe", conn.getCompanyDetails()(0))
                   Assert.True(conn.AddnewContract("Ann", "Dube", "ann", "", "1", "Admin", "pw", "0", "", "", ""))
                   id = CStr(conn.getDSContractNames.Tables(0).Rows(0)("ID"))
                   Assert.True(conn.RemoveMB(CInt(id), "Removing of MB", 0, 0, 0, "Admin", "ann", -1, 0))
                   ' The package added and then deleted leaves the package table empty.
                   Assert.Equal(0, conn.getDSContracttimeandCost.Tables(0).Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub ReadsAndWritesOnADatabaseThatCannotOpenGiveTheirFailureValue()
        Ui.Run(Sub()
                   Ui.Reset()
                   Dim missing As New clsMDBConn
                   ' A folder that does not exist means the open fails, and each call below
                   ' returns its failure value instead of throwing. For CreatePassword and the
                   ' contract coexist check, that value is a positive number and True.
                   missing.MyOleDbConnection1.ConnectionString = "Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "no-such-folder", "database.mdb")
                   Assert.Equal("No,0", missing.logonn("1", "PC1"))
                   Assert.Equal("No,0", missing.logonnDebtor("1", "PC1"))
                   Assert.False(missing.checkifLogginisalaptop("PC1", "1"))
                   Assert.Equal("WrongPSWD", missing.logonnContract("pw", "ann"))
                   Assert.True(missing.CreatePassword() > 0)
                   Assert.Equal(-1, missing.getDuration("1"))
                   Assert.Equal(-1, missing.CheckIFAcctISLoggedOff("1"))
                   Assert.Equal(0, missing.getTbltimeCost().Rows.Count)
                   Assert.Equal(0, missing.getProductandPrice().Rows.Count)
                   Assert.False(missing.CheckIFOldPswdisCorrect("ann", "pw"))
                   Assert.Equal("-1", missing.getPriceStructureType())
                   Assert.Equal("0", missing.getSumcostFromtblTempDebtorSales("1"))
                   Assert.Equal(-1, missing.getLaptopPSWDfromtblPCS("PC1"))
                   Assert.Equal("-1", missing.getLaptoptimeusedfromtbltempdebtors("1"))
                   Assert.Equal(0, missing.getTblIPvsPCName().Rows.Count)
                   Assert.False(missing.checkifPCExistsInTblPCS("PC1"))
                   Assert.Equal("-1", missing.getPSWDserver("Admin"))
                   Assert.True(missing.checkifUsernameandPCNameCoexistContract("ann", "PC1"))
                   Assert.False(missing.RefreshDebtorPSWDS())
                   ' A database with no tables: the first read fails before the transaction starts.
                   Dim empty As New clsMDBConn
                   ' GetTempFileName creates an empty file. The file opens but has no tables, so
                   ' the first read fails.
                   empty.MyOleDbConnection1.ConnectionString = "Data Source=" & IO.Path.GetTempFileName()
                   Assert.False(empty.EditContracts("A", "B", "ann", "", "1", "1", "Admin", "pw", "0", "ann", "", "", ""))
                   Assert.False(empty.resetAllContract())
                   Assert.False(empty.resetAllContractbalancesB())
                   ' After those failures the connection is closed again.
                   Assert.Equal(ConnectionState.Closed, empty.MyOleDbConnection1.State)
               End Sub)
    End Sub
End Class
