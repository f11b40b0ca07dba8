Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test's forms on a thread of their own, as the program does, closes the message and
''' input boxes they open, and makes the rows of the MariaDB test database that tests/run.sh creates.
''' </summary>
Friend Module Harness
    Public Const Server As String = "localhost", Database As String = "DataRepairTest"
    Public Const DbUser As String = "repair", DbPassword As String = "repair"

    ''' <summary>"Caption: text" of every box closed in this test.</summary>
    Public Messages As New List(Of String)
    ''' <summary>What is typed into an input box before its OK is clicked.</summary>
    Public InputAnswer As String = ""

    Public Sub OnUi(ByVal body As Action)
        Dim failure As Exception = Nothing
        Messages.Clear()
        Dim t As New Thread(Sub()
                                Using watcher As New Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler watcher.Tick, AddressOf CloseBoxes
                                    watcher.Start()
                                    Try
                                        body()
                                    Catch ex As Exception
                                        failure = ex
                                    End Try
                                End Using
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub CloseBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.GetType.Name = "MessageBoxForm" Then
                Dim text As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(f.Text & ": " & CStr(text.GetValue(f)))
                f.Close()
            ElseIf f.GetType Is GetType(Form) Then
                ' Visual Basic's InputBox: a plain form with a prompt, a text box and OK.
                Messages.Add("InputBox: " & f.Controls.OfType(Of Label).First.Text)
                f.Controls.OfType(Of TextBox).First.Text = InputAnswer
                f.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Runs the program's Main, handing each of its windows to Shown once it opens.</summary>
    Public Function RunProgram(ByVal Shown As Action(Of Form)) As List(Of String)
        Dim names As New List(Of String)
        OnUi(Sub()
                 Using driver As New Windows.Forms.Timer With {.Interval = 200}
                     AddHandler driver.Tick, Sub()
                                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                                     If f.GetType.Assembly Is GetType(frmMain).Assembly AndAlso Not names.Contains(f.Name) Then
                                                         names.Add(f.Name)
                                                         Shown(f)
                                                     End If
                                                 Next
                                             End Sub
                     driver.Start()
                     modGlobal.Main()
                 End Using
             End Sub)
        Return names
    End Function

    ''' <summary>Fills the connection window for the test database and the MySQL option.</summary>
    Public Sub FillConnection(ByVal f As frmDataConnect, ByVal Password As String)
        f.txtServer.Text = Server
        f.txtDBName.Text = Database
        f.txtUserName.Text = DbUser
        f.chkUseTrusted.Checked = False
        f.txtPassword.Text = Password
        f.optDBMySQL.Checked = True
    End Sub

    ''' <summary>Points the program's data helper at the test database and runs the statements.</summary>
    Public Sub Sql(ByVal ParamArray Statements() As String)
        data.LoginInfo = New TCData.TCDataHelper.eLoginInfo With {.Server = Server, .Database = Database, _
            .UserName = DbUser, .Password = DbPassword, .DatabaseType = TCData.TCDataHelper.eDataBaseType.MySQL}
        For Each s As String In Statements
            Assert.True(data.ExecuteNonQuery(data.GetConnectionString, s), s)
        Next
    End Sub

    Public Function Rows(ByVal Query As String) As DataRowCollection
        Return data.ExecuteDataset(data.GetConnectionString, Query).Tables(0).Rows
    End Function

    ''' <summary>Empties every table, then adds two users and a transaction whose lookups all hold.</summary>
    Public Sub ResetData()
        Dim secret As String = New TCSecurity.TCSecurityHelper().Encrypt3DES("SECRET")
        Sql("DELETE FROM Transactions", "DELETE FROM Checks", "DELETE FROM Customers", "DELETE FROM Company", _
            "DELETE FROM CustBanks", "DELETE FROM Banks", "DELETE FROM Users", _
            "INSERT INTO Users (UserName, Password, UserType) VALUES ('ADMIN', '" & secret & "', 1), ('TELLER', '" & secret & "', 2)", _
            "INSERT INTO Customers VALUES (1, 'Doe', 'Jane')", "INSERT INTO Company VALUES (1, 'Acme')", _
            "INSERT INTO CustBanks VALUES (7, 3)", "INSERT INTO Banks VALUES (3, 'First Bank')", _
            "INSERT INTO Transactions VALUES (1, 1, 1, 7, '2026-12-01 10:00:00', 'TELLER', 'T-1')")
    End Sub

    ''' <summary>Clicks a button the way its Click event comes from the window, shown or not.</summary>
    Public Sub Click(ByVal b As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {EventArgs.Empty})
    End Sub
End Module
