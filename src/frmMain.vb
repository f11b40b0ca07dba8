' Scans the database for Transactions rows that have no matching Checks row, lists them with their
' customer, company and bank names, and lets the user delete the checked ones. btnVerify_Click
' fills lvList and stores each TransID in the item's Tag, and btnRepair_Click later reads those
' Tags to build its DELETE statements, so Verify must run before Repair can do anything. When the
' log box is checked, each deleted row is first appended to a text file under CommonDataPath.
' Button1_Click adds placeholder Company rows for transactions whose CompanyID has no company.
Option Explicit On

Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' Folder under the machine-wide application data directory that holds the DBErrors_*.txt logs;
    ''' WriteLog creates it on demand.
    ''' </summary>
    Public CommonDataPath As String = Path.Combine(Environment.GetFolderPath( _
        Environment.SpecialFolder.CommonApplicationData), "CyviNia\TeraCash")
    Public ApplicationPath As String = Application.StartupPath


    Private Sub WriteLog(ByVal LogHeader As String, ByVal WriteHeaders As Boolean, ByVal ds As DataSet)
        Try
            Dim strLOG As String = ""
            Dim strText As String = ""

            Dim iCount As Integer
            If Directory.Exists(CommonDataPath) = False Then
                System.IO.Directory.CreateDirectory(CommonDataPath)
            End If

            ' Each LogHeader value gets its own file, opened in append mode so that earlier runs
            ' are kept.
            Dim sw As StreamWriter = File.AppendText(Path.Combine(CommonDataPath, "DBErrors_" & LogHeader & ".txt"))

            'Write headers
            If WriteHeaders Then
                ' WriteLine with vbCrLf emits two line breaks, which separates this run's block
                ' from earlier ones.
                sw.WriteLine(vbCrLf)
                sw.WriteLine("[" & Today & " " & TimeOfDay & "]")

                'Insert row headers
                For iCount = 0 To ds.Tables(0).Columns.Count - 1
                    strLOG = strLOG & ds.Tables(0).Columns(iCount).ColumnName & vbTab
                Next

                ' Drops the trailing tab left after the last column name; with zero columns the
                ' length is 0, Substring(0, -1) throws, and the Catch shows the exception.
                strLOG = strLOG.Substring(0, Len(strLOG) - 1)
                sw.WriteLine(strLOG)
            End If

            ' Only the first row is written, because callers pass a dataset fetched by a single
            ' TransID; with no rows an empty line is still written.
            If ds.Tables(0).Rows.Count > 0 Then
                For iCount = 0 To ds.Tables(0).Columns.Count - 1
                    strText = strText & ds.Tables(0).Rows(0).Item(iCount).ToString & vbTab
                Next
            End If
            strText = strText.Substring(0, Len(strText))
            sw.WriteLine(strText)
            sw.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        Try
            Me.Cursor = Cursors.AppStarting

            Dim ds As DataSet
            Dim dsCustomer As DataSet
            Dim dsCompany As DataSet
            Dim dsBanks As DataSet
            Dim dsCustBanks As DataSet

            Dim item As ListViewItem
            Dim strCustomer As String = "<Unknown>"
            Dim strCompany As String = "<Unknown>"
            Dim strBank As String = "<Unknown>"
            Dim i As Integer

            'Reset defaults
            lvList.Items.Clear()
            btnVerify.Enabled = False
            btnRepair.Enabled = False

            ' Orphans are transactions whose TransID never appears in Checks; each becomes one
            ' list row.
            ds = data.ExecuteDataset(data.GetConnectionString, "SELECT * from Transactions WHERE TransID NOT IN (SELECT TransID FROM Checks)")

            For i = 0 To ds.Tables(0).Rows.Count - 1
                ' The names are reset on every pass so that a failed lookup shows "<Unknown>"
                ' instead of the previous row's name.
                strCustomer = "<Unknown>"
                strCompany = "<Unknown>"
                strBank = "<Unknown>"

                dsCustomer = data.ExecuteDataset(data.GetConnectionString, _
                    "SELECT * FROM Customers WHERE CustomerID = '" & SqlText(ds.Tables(0).Rows(i).Item("CustomerID")) & "'")
                If dsCustomer.Tables(0).Rows.Count > 0 Then _
                    strCustomer = dsCustomer.Tables(0).Rows(0).Item("CustomerLast") & ", " & dsCustomer.Tables(0).Rows(0).Item("CustomerFirst")

                dsCompany = data.ExecuteDataset(data.GetConnectionString, _
                    "SELECT * FROM Company WHERE CompanyID = '" & SqlText(ds.Tables(0).Rows(i).Item("CompanyID")) & "'")
                If dsCompany.Tables(0).Rows.Count > 0 Then _
                    strCompany = dsCompany.Tables(0).Rows(0).Item("CompanyName")

                ' The bank name takes two hops: the transaction's BankID matches CustBanks.UID,
                ' and that row's own BankID then selects the Banks row.
                dsCustBanks = data.ExecuteDataset(data.GetConnectionString, _
                    "SELECT * FROM CustBanks WHERE UID = '" & SqlText(ds.Tables(0).Rows(i).Item("BankID")) & "'")
                If dsCustBanks.Tables(0).Rows.Count > 0 Then
                    dsBanks = data.ExecuteDataset(data.GetConnectionString, _
                        "SELECT * FROM Banks WHERE BankID = '" & SqlText(dsCustBanks.Tables(0).Rows(0).Item("BankID")) & "'")

                    If dsBanks.Tables(0).Rows.Count > 0 Then
                        strBank = dsBanks.Tables(0).Rows(0).Item("BankName")
                    End If
                End If

                item = New ListViewItem
                ' The Tag carries the TransID that btnRepair_Click later uses in its DELETE.
                item.Tag = ds.Tables(0).Rows(i).Item("TransID").ToString
                item.Text = strCustomer
                item.SubItems.Add(strCompany)
                item.SubItems.Add(strBank)
                item.SubItems.Add(ds.Tables(0).Rows(i).Item("TransDate"))
                item.SubItems.Add(ds.Tables(0).Rows(i).Item("UserName"))
                item.SubItems.Add(ds.Tables(0).Rows(i).Item("TransactionNo"))

                ' Every found row starts checked, so Repair removes all of them unless the user
                ' unticks some.
                item.Checked = True
                lvList.Items.Add(item)
                ' Repair is enabled only when at least one orphan was listed.
                btnRepair.Enabled = True
            Next

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

        ' These lines sit after the Try block, so they also run when a query fails.
        Me.Cursor = Cursors.Default
        btnVerify.Enabled = True
    End Sub

    Private Sub btnRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRepair.Click
        Try
            Me.Cursor = Cursors.AppStarting
            Dim ds As DataSet
            Dim i As Integer
            Dim bHeaders As Boolean = True

            p1.Visible = True
            ' The bar advances once for every list item, checked or not, and so ends exactly at
            ' Maximum.
            p1.Maximum = lvList.Items.Count
            p1.Value = 0

            btnRepair.Enabled = False

            'Remove records with corrupted / missing keys
            For i = 0 To lvList.Items.Count - 1
                p1.Value += 1
                If lvList.Items(i).Checked Then
                    lvList.Items(i).Selected = True

                    If chkWriteLog.Checked Then
                        ' The row is re-read and logged before its DELETE, because it cannot be
                        ' read back afterwards.
                        ds = data.ExecuteDataset(data.GetConnectionString, "SELECT * FROM Transactions WHERE TransID = '" & SqlText(lvList.Items(i).Tag) & "'")
                        WriteLog("Transactions", bHeaders, ds)
                        ' With bHeaders cleared after the first logged row, the timestamp and
                        ' column-name header appears only once per repair run.
                        bHeaders = False
                    End If

                    data.ExecuteNonQuery(data.GetConnectionString, "DELETE FROM Transactions WHERE TransID = '" & SqlText(lvList.Items(i).Tag) & "'")
                End If
            Next

            p1.Value = 0
            p1.Visible = False
            btnRepair.Enabled = True

            'Alert user that repair is complete
            MessageBox.Show("Database Repair is complete." & vbCrLf & _
                "Please close this window and restart TeraCash if it is currently open.", _
                "Database Repair", _
                MessageBoxButtons.OK, _
                MessageBoxIcon.Information)
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Application.Exit()
    End Sub

    Private Sub btnAdvanced_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdvanced.Click
        Dim frm As New frmAdvanced
        frm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Gives each CompanyID that is missing from Company a placeholder row named "&lt;CORRUPTED
    ''' RECORD&gt;".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ds As DataSet
        Dim strsql As String = ""
        Dim i As Integer
        strsql = "SELECT *  FROM Transactions"
        strsql = strsql & " where companyid not in (select companyid from company)"
        ds = data.ExecuteDataset(data.GetConnectionString(), strsql)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            strsql = "SELECT * FROM Company WHERE CompanyID = '" & _
            SqlText(ds.Tables(0).Rows(i).Item("CompanyID")) & "'"

            ' The outer dataset is not updated as rows are inserted, so this check stops a second
            ' insert. For example, with two transactions sharing missing CompanyID X, the first
            ' pass inserts X and the second pass finds it and skips.
            Dim ds2 As DataSet = data.ExecuteDataset(data.GetConnectionString(), strsql)
            If ds2.Tables(0).Rows.Count = 0 Then
                'Insert Record
                strsql = "INSERT INTO Company (CompanyID, CompanyName)" & _
                    " VALUES ('" & SqlText(ds.Tables(0).Rows(i).Item("CompanyID")) & "', '<CORRUPTED RECORD>')"
                data.ExecuteNonQuery(data.GetConnectionString(), strsql)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Converts the value to a string and doubles each single quote so it can go inside a quoted
    ''' SQL literal; for example, O'Brien becomes O''Brien.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Replace(Convert.ToString(value), "'", "''")
    End Function
End Class
