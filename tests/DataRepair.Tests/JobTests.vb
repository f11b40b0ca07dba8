Imports System.IO
Imports Microsoft.Win32

''' <summary>One test a job of the repair tool, through its forms, then the branches they rest on.</summary>
Public Class JobTests

    Private Const ConfigKey As String = "SOFTWARE\\CyviNia\\MelvaLor\\Configuration" ' as modGlobal names it

    <Fact> Public Sub SavedSettingsFillTheConnectionWindow()
        Dim TCs As New TCSecurity.TCSecurityHelper
        Using key As RegistryKey = Registry.LocalMachine.CreateSubKey(ConfigKey)
            key.SetValue("Server", "dbhost")
            key.SetValue("Database", "Cash")
            key.SetValue("UserName", TCs.Encrypt3DES("clerk"))
            key.SetValue("Password", TCs.Encrypt3DES("pw"))
            key.SetValue("DatabaseVersion", "4")
            key.SetValue("UseTrusted", "False")
        End Using
        Try
            OnUi(Sub()
                     Using f As New frmDataConnect
                         f.Show()
                         Assert.Equal({"dbhost", "Cash", "clerk", "pw"}, {f.txtServer.Text, f.txtDBName.Text, f.txtUserName.Text, f.txtPassword.Text})
                         Assert.True(f.optDBMySQL.Checked)
                         Assert.False(f.txtPassword.ReadOnly)
                     End Using
                 End Sub)
        Finally
            Registry.LocalMachine.DeleteSubKeyTree(ConfigKey)
        End Try
        ' With nothing saved, the designer's defaults stay and the database type is SQL v2000.
        OnUi(Sub()
                 Using f As New frmDataConnect
                     f.Show()
                     Assert.Equal({"(local)\MelvaLor", "MelvaLor", "sa", ""}, {f.txtServer.Text, f.txtDBName.Text, f.txtUserName.Text, f.txtPassword.Text})
                     Assert.True(f.optDBv2000.Checked)
                     Assert.True(f.chkUseTrusted.Checked)
                 End Using
             End Sub)
        Assert.Empty(Messages)
    End Sub

    ''' <summary>The start as a user runs it: connect, log in as an administrator, main window, Close.</summary>
    <Fact> Public Sub StartConnectsLogsInAndOpensTheMainWindow()
        ResetData()
        Dim seen As List(Of String) = RunProgram(Sub(f)
            If TypeOf f Is frmDataConnect Then
                FillConnection(f, DbPassword)
                CType(f, frmDataConnect).btnConnect.PerformClick()
            ElseIf TypeOf f Is frmLogin Then
                CType(f, frmLogin).txtUserName.Text = "admin"
                CType(f, frmLogin).txtPassword.Text = "secret"
                CType(f, frmLogin).btnOK.PerformClick()
            ElseIf TypeOf f Is frmMain Then
                CType(f, frmMain).btnClose.PerformClick()
            End If
        End Sub)
        Assert.Equal({"frmDataConnect", "frmLogin", "frmMain"}, seen)
        Assert.Empty(Messages)
    End Sub

    <Fact> Public Sub ConnectionThatFailsIsSaidAndTheWindowStays()
        OnUi(Sub()
                 Using f As New frmDataConnect
                     f.Show()
                     f.chkUseTrusted.Checked = True
                     Assert.True(f.txtPassword.ReadOnly)
                     FillConnection(f, "wrong")
                     Assert.False(f.txtPassword.ReadOnly)
                     f.btnConnect.PerformClick()
                     Assert.True(f.Visible)
                     Assert.NotEqual(DialogResult.OK, f.DialogResult)
                 End Using
             End Sub)
        Assert.Equal(1, Messages.Count)
        Assert.StartsWith("Data Connection: Connection to the database failed.", Messages(0))
    End Sub

    ''' <summary>Close on the connection window and Cancel on the login each end the program.</summary>
    <Fact> Public Sub CloseAndCancelEndTheProgram()
        For Each onLogin As Boolean In {False, True}
            Dim shown As List(Of String) = RunProgram(Sub(f)
                If TypeOf f Is frmDataConnect AndAlso onLogin Then
                    FillConnection(f, DbPassword)
                    CType(f, frmDataConnect).btnConnect.PerformClick()
                ElseIf TypeOf f Is frmDataConnect Then
                    CType(f, frmDataConnect).btnClose.PerformClick()
                ElseIf TypeOf f Is frmLogin Then
                    CType(f, frmLogin).btnCancel.PerformClick()
                End If
            End Sub)
            Assert.Equal(If(onLogin, {"frmDataConnect", "frmLogin"}, {"frmDataConnect"}), shown)
        Next
    End Sub

    ''' <summary>Another user type, a wrong password and an unknown name are each refused.</summary>
    <Fact> Public Sub LoginRefusesAllButAnAdministrator()
        ResetData()
        OnUi(Sub()
                 For Each attempt As String() In {({"teller", "secret"}), ({"admin", "wrong"}), ({"nobody", "secret"})}
                     Using f As New frmLogin
                         f.Show()
                         f.txtUserName.Text = attempt(0)
                         f.txtPassword.Text = attempt(1)
                         f.btnOK.PerformClick()
                         Assert.True(f.Visible, attempt(0))
                         Assert.Equal("", f.txtPassword.Text)
                     End Using
                 Next
             End Sub)
        Assert.Equal(Enumerable.Repeat("Authentication Failed: Failed to authenticate as administrator", 3), Messages)
    End Sub

    <Fact> Public Sub BuiltInLoginAsksForTheServiceCodeAndRefusesAWrongAnswer()
        ResetData()
        InputAnswer = "WRONG"
        OnUi(Sub()
                 Using f As New frmLogin
                     f.Show()
                     f.txtUserName.Text = "tcadmin"
                     f.txtPassword.Text = "anything"
                     f.btnOK.PerformClick()
                     Assert.True(f.Visible)
                     Assert.NotEqual(DialogResult.OK, f.DialogResult)
                 End Using
             End Sub)
        Assert.Equal(2, Messages.Count)
        Assert.Matches("Service Code: .*-\d+$", Messages(0))
        Assert.Equal("Authentication Failed: Failed to authenticate as administrator", Messages(1))
    End Sub

    <Fact> Public Sub VerifyListsTransactionsWithoutChecks()
        ResetData()
        Sql("INSERT INTO Transactions VALUES (2, 99, 98, 97, '2026-12-02 11:00:00', 'TELLER', 'T-2')", _
            "INSERT INTO Transactions VALUES (3, 1, 1, 7, '2026-12-03 12:00:00', 'TELLER', 'T-3')", _
            "INSERT INTO Checks VALUES (3)")
        OnUi(Sub()
                 Using f As New frmMain
                     f.Show()
                     Assert.False(f.btnRepair.Enabled)
                     f.btnVerify.PerformClick()
                     Dim listed = f.lvList.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", _
                         i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)) & "|" & i.Tag & "|" & i.Checked)
                     Assert.Equal({"Doe, Jane|Acme|First Bank|" & New Date(2026, 12, 1, 10, 0, 0).ToString & "|TELLER|T-1|1|True", _
                                   "<Unknown>|<Unknown>|<Unknown>|" & New Date(2026, 12, 2, 11, 0, 0).ToString & "|TELLER|T-2|2|True"}, listed)
                     Assert.True(f.btnRepair.Enabled)
                 End Using
             End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact> Public Sub RepairDeletesCheckedRowsLogsThemAndExits()
        ResetData()
        Sql("INSERT INTO Transactions VALUES (2, 1, 1, 7, '2026-12-02 11:00:00', 'TELLER', 'T-2')", _
            "INSERT INTO Transactions VALUES (3, 1, 1, 7, '2026-12-03 12:00:00', 'TELLER', 'T-3')")
        Dim log As String = Nothing
        OnUi(Sub()
                 Dim f As New frmMain
                 log = Path.Combine(f.CommonDataPath, "DBErrors_Transactions.txt")
                 If File.Exists(log) Then File.Delete(log)
                 f.Show()
                 f.btnVerify.PerformClick()
                 f.lvList.Items(1).Checked = False
                 f.btnRepair.PerformClick()
                 Assert.True(f.IsDisposed)
             End Sub)
        Assert.Equal({2}, Rows("SELECT TransID FROM Transactions").Cast(Of DataRow).Select(Function(r) CInt(r(0))))
        Assert.Equal(1, Messages.Count)
        Assert.StartsWith("Database Repair: Database Repair is complete.", Messages(0))
        Dim lines As String() = File.ReadAllLines(log).Where(Function(l) l <> "").ToArray
        Assert.Equal(4, lines.Length)
        Assert.Equal("TransID" & vbTab & "CustomerID" & vbTab & "CompanyID" & vbTab & "BankID" & vbTab & "TransDate" & vbTab & "UserName" & vbTab & "TransactionNo", lines(1))
        Assert.StartsWith("1" & vbTab, lines(2))
        Assert.StartsWith("3" & vbTab, lines(3))
    End Sub

    <Fact> Public Sub HiddenButtonAddsOnePlaceholderCompanyPerMissingID()
        ResetData()
        Sql("INSERT INTO Transactions VALUES (2, 1, 5, 7, '2026-12-02 11:00:00', 'TELLER', 'T-2')", _
            "INSERT INTO Transactions VALUES (3, 1, 5, 7, '2026-12-03 12:00:00', 'TELLER', 'T-3')", _
            "INSERT INTO Transactions VALUES (4, 1, 6, 7, '2026-12-03 12:00:00', 'TELLER', 'T-4')")
        OnUi(Sub()
                 Using f As New frmMain
                     Click(f.Button1)
                 End Using
             End Sub)
        Assert.Equal({"1 Acme", "5 <CORRUPTED RECORD>", "6 <CORRUPTED RECORD>"}, _
            Rows("SELECT CompanyID, CompanyName FROM Company ORDER BY CompanyID").Cast(Of DataRow).Select(Function(r) r(0) & " " & r(1)))
    End Sub

    ''' <summary>SELECT fills the grid, other SQL runs as a command, and a failure shows the error.</summary>
    <Fact> Public Sub ExecuteCommandShowsRowsSuccessOrTheError()
        ResetData()
        OnUi(Sub()
                 Using f As New frmAdvanced
                     f.Show()
                     f.txtSQL.Text = "select * from Users"
                     f.btnExecute.PerformClick()
                     Assert.Equal("2 records returned", f.lblResults.Text)
                     Assert.Equal(2, CType(f.dg1.DataSource, DataTable).Rows.Count)
                     f.txtSQL.Text = "UPDATE Company SET CompanyName = 'Acme Ltd'"
                     f.btnExecute.PerformClick()
                     Assert.Equal("Command executed successfully", f.lblResults.Text)
                     Assert.Null(f.dg1.DataSource)
                     f.txtSQL.Text = "DELETE FROM Checks WHERE TransID IN (SELECT TransID FROM Transactions)"
                     f.btnExecute.PerformClick()
                     Assert.Equal("Command executed successfully", f.lblResults.Text)
                     f.txtSQL.Text = "UPDATE NoSuchTable SET x = 1"
                     f.btnExecute.PerformClick()
                     Assert.StartsWith("Command failed with error: ", f.lblResults.Text)
                     Assert.Contains("nosuchtable", f.lblResults.Text.ToLower)
                 End Using
             End Sub)
        Assert.Equal("Acme Ltd", Rows("SELECT CompanyName FROM Company")(0)(0))
    End Sub

    ''' <summary>MariaDB refuses DBCC, so the error is shown, then the check is said to be complete.</summary>
    <Fact> Public Sub DbccRepairSendsTheCheckAndShowsTheServersAnswer()
        ResetData()
        OnUi(Sub()
                 Using f As New frmAdvanced
                     f.Show()
                     f.optRepairFast.Checked = True
                     f.btnDBCCRepair.PerformClick()
                 End Using
             End Sub)
        Assert.Equal(2, Messages.Count)
        Assert.StartsWith("Error: An error occurred while attempting the repair:", Messages(0))
        Assert.Contains("DBCC CHECKDB('DataRepairTest', REPAIR_FAST) WITH ALL_ERRORMSGS, TABLERESULTS", Messages(0))
        Assert.Equal("Complete: Database Check/Repair Complete", Messages(1))
    End Sub

    <Fact> Public Sub ExportWritesTheGridToTheDesktop()
        ResetData()
        Dim desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Directory.CreateDirectory(desktop)
        Dim file As String = Path.Combine(desktop, "DBRepairResults.xml")
        IO.File.Delete(file)
        OnUi(Sub()
                 Using f As New frmAdvanced
                     f.Show()
                     f.btnExport.PerformClick()
                     f.txtSQL.Text = "SELECT * FROM Company"
                     f.btnExecute.PerformClick()
                     f.btnExport.PerformClick()
                 End Using
             End Sub)
        Assert.Equal(2, Messages.Count)
        Assert.Contains("NullReferenceException", Messages(0))
        Assert.Equal("Export Complete: Results Exported To: " & file, Messages(1))
        Dim ds As New DataSet
        ds.ReadXml(file)
        Assert.Equal("Acme", ds.Tables(0).Rows(0)("CompanyName"))
    End Sub
End Class
