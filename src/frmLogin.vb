Imports XPanderControl
Imports TCSecurity
''' <summary>
''' Login dialog that closes with DialogResult.OK only after an administrator sign-in succeeds; any
''' other outcome leaves the dialog open.
''' </summary>
Public Class frmLogin

    ''' <summary>
    ''' The Global prefix is needed because this field's own name, TCSecurity, hides the imported
    ''' namespace of the same name.
    ''' </summary>
    Private TCSecurity As New Global.TCSecurity.TCSecurityHelper
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            Dim UserSecurity As New TeraCashAPI.UserSecurity(data)
            UserSecurity.UserName = txtUserName.Text.ToUpper
            ' The password is upper-cased before 3DES encryption, so it is effectively matched
            ' without regard to case, like the upper-cased user name.
            UserSecurity.Password = TCSecurity.Encrypt3DES(txtPassword.Text.ToUpper)

            If UserSecurity.Authenticate() Then
                Dim results As TeraCashAPI.UserSecurity()
                ' Only the first match's UID is used to reload the full user record; with no
                ' match, the authenticated object itself supplies UserType.
                results = UserSecurity.Find()
                If results.Length > 0 Then
                    UserSecurity = UserSecurity.GetUser(results(0).UID)
                End If
                If UserSecurity.UserType = TeraCashAPI.UserSecurity.UserTypes.Administrator Then

                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    Me.Close()

                Else
                    MessageBox.Show("Failed to authenticate as administrator", "Authentication Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.ResetText()
                    txtPassword.Focus()
                End If
            Else
                ' When authentication fails, only the user name TCADMIN gets a second route, which
                ' succeeds if ServiceCodeVerified returns True.
                If txtUserName.Text.ToUpper <> "TCADMIN" Then
                    MessageBox.Show("Failed to authenticate as administrator", "Authentication Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.ResetText()
                    txtPassword.Focus()
                Else
                    'if it is attempted to log in as a static user verify that the password being used is a service code
                    If ServiceCodeVerified() Then
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        Me.Close()
                    Else
                        MessageBox.Show("Failed to authenticate as administrator", "Authentication Failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        txtUserName.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception is shown in full and the dialog stays open.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Pressing Enter triggers btnOK.
        Me.AcceptButton = btnOK
        XPander1.CaptionText = ""
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel ends the whole application instead of returning DialogResult.Cancel to the
        ' caller.
        System.Windows.Forms.Application.ExitThread()
        System.Windows.Forms.Application.Exit()
    End Sub
End Class
