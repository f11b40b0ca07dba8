' Runs SQL Server's DBCC CHECKDB on the logged-in database, shows any free-form SQL typed into
' txtSQL, and saves the grid's results to an XML file. A check that repairs first puts the
' database into single-user mode. Multi-user mode is then restored whatever the outcome. Both the
' check and the typed SQL send their result table to dg1, which btnExport then writes out. All
' database work goes through the shared data helper, whose LastDataError supplies the extra error
' text.
Imports System.IO

Public Class frmAdvanced
    
    Private Sub btnDBCCRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDBCCRepair.Click
        Dim blnRS As Boolean = True
        Dim sDatabase As String = data.LoginInfo.Database
        ' The opening parenthesis is closed later, so the options are added in order. For example,
        ' database Sales with NOINDEX and fast repair gives DBCC CHECKDB('Sales', NOINDEX,
        ' REPAIR_FAST) WITH ALL_ERRORMSGS, TABLERESULTS.
        Dim SQL As String = "DBCC CHECKDB('" & Replace(sDatabase, "'", "''") & "'"
        ' Doubling ] escapes the name inside brackets, and ROLLBACK IMMEDIATE ends other sessions'
        ' open transactions so the repair can get exclusive use.
        Dim SingleUser As String = "ALTER DATABASE [" & Replace(sDatabase, "]", "]]") & "] SET SINGLE_USER WITH ROLLBACK IMMEDIATE"
        Dim MultiUser As String = "ALTER DATABASE [" & Replace(sDatabase, "]", "]]") & "] SET MULTI_USER WITH NO_WAIT"

        Try
            Me.Cursor = Cursors.AppStarting

            If chkNoIndex.Checked Then SQL &= ", NOINDEX"
            If optCheckOnly.Checked Then
                'do nothing
            ElseIf optRepairFast.Checked Then
                SQL &= ", REPAIR_FAST"
                ' Every repair option switches to single-user before the check runs. A check-only
                ' run leaves the mode alone.
                blnRS = data.ExecuteNonQuery(data.GetConnectionString, SingleUser)
            ElseIf optRepairRebuild.Checked Then
                SQL &= ", REPAIR_REBUILD"
                blnRS = data.ExecuteNonQuery(data.GetConnectionString, SingleUser)
            ElseIf optRepairAllowLoss.Checked Then
                SQL &= ", REPAIR_ALLOW_DATA_LOSS"
                blnRS = data.ExecuteNonQuery(data.GetConnectionString, SingleUser)
            End If

            SQL &= ") WITH ALL_ERRORMSGS, TABLERESULTS"

            data.CommandTimeOut = 0
            Dim ds As New DataSet
            Try
                ds = data.ExecuteDataset(data.GetConnectionString, SQL)
            Catch ex As Exception
                Dim sData As String
                sData = "An error occurred while attempting the repair:" & vbCrLf
                sData &= "System Error: " & ex.ToString & vbCrLf & vbCrLf
                sData &= "Extended Error: " & data.LastDataError.Message
                Clipboard.SetText(sData)
                MessageBox.Show(sData, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            ' The timeout goes back to 30 after the long-running check, so later commands are not
            ' affected.
            data.CommandTimeOut = 30
            Try
                ' If the check failed, ds has no tables and Tables(0) throws. The empty Catch then
                ' leaves the grid showing its previous contents.
                dg1.DataSource = ds.Tables(0)
                dg1.Refresh()
            Catch
            End Try
            ' This runs even for a check-only run, so the database always ends up in multi-user
            ' mode.
            data.ExecuteNonQuery(data.GetConnectionString, MultiUser)
            Me.Cursor = Cursors.Default
            MessageBox.Show("Database Check/Repair Complete", "Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' The restore's own errors are swallowed so that the original exception still gets
            ' reported.
            Try : data.ExecuteNonQuery(data.GetConnectionString, MultiUser) : Catch : End Try
            MessageBox.Show(ex.ToString)
        End Try

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try
            Dim sFileName As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "DBRepairResults.xml")
            ' DataSource is late-bound here, and any existing file with the same name on the
            ' Desktop is replaced.
            dg1.DataSource.WriteXml(sFileName)

            MessageBox.Show("Results Exported To: " & sFileName, "Export Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click
        Dim ds As DataSet
        Dim blnResults As Boolean

        Try
            ' Upper-casing makes the match case-insensitive, but SELECT anywhere in the text, even
            ' inside a name, sends it down the dataset path.
            If txtSQL.Text.ToUpper.Contains("SELECT") Then
                ds = data.ExecuteDataset(data.GetConnectionString, txtSQL.Text)
                ' A command such as INSERT ... SELECT has run but brings back no table.
                If ds.Tables.Count = 0 Then
                    lblResults.Text = "Command executed successfully"
                    dg1.DataSource = Nothing
                    dg1.Refresh()
                    Return
                End If
                lblResults.Text = ds.Tables(0).Rows.Count & " records returned"
                dg1.DataSource = ds.Tables(0)
                dg1.Refresh()
            Else
                blnResults = data.ExecuteNonQuery(data.GetConnectionString, txtSQL.Text)
                If blnResults Then
                    lblResults.Text = "Command executed successfully"
                    dg1.DataSource = Nothing
                    dg1.Refresh()
                Else
                    ' ExecuteNonQuery reports failure by returning False rather than throwing, so
                    ' the error details come from LastDataError.
                    lblResults.Text = "Command failed with error: " & data.LastDataError.Message
                End If
            End If
        Catch ex As Exception
            lblResults.Text = "Command failed with error: " & ex.Message
        End Try
    End Sub

End Class
