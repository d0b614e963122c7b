''' <summary>
''' Checks start-up: after CheckDBSchema runs again on a fresh database, a payment cheque can be
''' inserted, listed by GetChequesbyValue and summed by getSumChequeWaitNo, and the schema table
''' holds a single row. With no stored trial date under the current user's registry key, the licence
''' check starts a seven-day demo.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub CheckDBSchemaGivesADatabaseTheProgramsQueriesRunOn()
        FreshDatabase()
        objMain.CheckDBSchema()
        Dim id As Long
        objMain.insertCheque("1", 20260110, "عمان", "أحمد", "150.5", "1", "", "", "", 20260110, "", "0", False, "1001", "", "البنك العربي", 1, objMain.GetNextRegisterChequesNo(1), 20260101, 0, id)
        Dim sSql As String = ""
        Dim dt As DataTable = objMain.GetChequesbyValue(-1, "", 20260101, 20261231, "", sSql, 0, 0, "", 0, "", 0, 0, "")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(150.5, CDbl(objMain.getSumChequeWaitNo(20260110)))
        Assert.Equal(1, objMain.GetDataTable("select * from schema").Rows.Count)
    End Sub

    <Fact>
    Public Sub AFreshInstallStartsInItsSevenDayTrial()
        FreshDatabase()
        Dim key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\CyroVia\Tortetix")
        key.DeleteValue("DateID", False)
        key.Close()
        Assert.True(CheckValidLicence())
        Assert.True(bActiveDemo)
        Assert.Equal(7, iDateValidUntil)
    End Sub
End Class
