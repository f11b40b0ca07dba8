' Fills connection fields from stored config values when loaded, then on Connect copies them into
' an eLoginInfo, hands it to data and calls data.TestConnection. A successful test sets
' DialogResult to OK and closes the form, while a failed one shows a message and leaves the form
' open for another try. The Close button exits the whole application instead of returning to a
' caller.
Imports TCData.TCDataHelper

Public Class frmDataConnect

#Region " Variables "

#End Region

#Region " Functions "
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Try
            Dim LoginInfo As New eLoginInfo
            Dim OK As Boolean
            LoginInfo.Server = txtServer.Text
            LoginInfo.UserName = txtUserName.Text
            LoginInfo.Password = txtPassword.Text
            LoginInfo.Database = txtDBName.Text
            LoginInfo.UseTrustedConnection = chkUseTrusted.Checked

            ' If no option is checked, DatabaseType keeps whatever value a new eLoginInfo starts
            ' with.
            If optDBv2000.Checked Then
                LoginInfo.DatabaseType = eDataBaseType.Microsoft_SQL_Server_v2000
            ElseIf optDBv2008.Checked Then
                LoginInfo.DatabaseType = eDataBaseType.Microsoft_SQL_Server_v2008
            ElseIf optDBOracle.Checked Then
                LoginInfo.DatabaseType = eDataBaseType.Oracle
            ElseIf optDBMySQL.Checked Then
                LoginInfo.DatabaseType = eDataBaseType.MySQL
            End If

            ' LoginInfo is assigned before TestConnection, which takes no arguments of its own.
            data.LoginInfo = LoginInfo

            OK = data.TestConnection
            If OK Then
                ' A caller that opened this form with ShowDialog receives OK only after a passing
                ' test.
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                MessageBox.Show("Connection to the database failed." & vbCrLf & "Please ensure that you have specified the correct database and that it is currently running.", "Data Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Application.Exit()
    End Sub

    Private Sub chkUseTrusted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseTrusted.CheckedChanged
        ' The password text is kept but locked while a trusted connection is chosen.
        txtPassword.ReadOnly = chkUseTrusted.Checked
        If Not txtPassword.ReadOnly Then
            txtPassword.Focus()
        End If
    End Sub

    Private Sub frmDataConnect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim TCs As New TCSecurity.TCSecurityHelper
            ' Each field is set only when its stored value is nonempty, so blank settings leave
            ' the designer's text in place.
            If GetConfig("Server") <> "" Then
                txtServer.Text = GetConfig("Server")
            End If
            If GetConfig("Database") <> "" Then
                txtDBName.Text = GetConfig("Database")
            End If
            If GetConfig("UserName") <> "" Then
                txtUserName.Text = TCs.Decrypt3DES(GetConfig("UserName"))
            End If
            If GetConfig("Password") <> "" Then
                txtPassword.Text = TCs.Decrypt3DES(GetConfig("Password"))
            End If

            ' A missing DatabaseVersion falls back to "1"; non-numeric text makes CInt throw,
            ' which the Catch below reports.
            Select Case CInt(GetConfig("DatabaseVersion", "1"))
                Case eDataBaseType.Microsoft_SQL_Server_v2000
                    optDBv2000.Checked = True
                Case eDataBaseType.Microsoft_SQL_Server_v2008
                    optDBv2008.Checked = True
                Case eDataBaseType.Oracle
                    optDBOracle.Checked = True
                Case eDataBaseType.MySQL
                    optDBMySQL.Checked = True
            End Select

            If GetConfig("UseTrusted") <> "" Then
                ' CBool throws on text it can't convert, leaving the checkbox unchanged.
                chkUseTrusted.Checked = CBool(GetConfig("UseTrusted"))
            End If

        Catch ex As Exception
            ' An exception stops loading partway, so fields set after the failing step keep their
            ' designer values.
            MessageBox.Show(ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class
