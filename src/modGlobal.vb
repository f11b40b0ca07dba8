' Starts the program through a connection dialog and an administrator login before the main window
' opens. It also gives shared helpers for reading local-machine registry values, reading
' configuration strings with a default, and asking for a service code before an action; all three
' read through GetRegistryValue.
Imports Microsoft.Win32
Imports TCSecurity

Module modGlobal
    Public data As New TCData.TCDataHelper 'Create our DataHelper object

    'Connect, then log in as an administrator, then open the main window
    <STAThread()> _
    Public Sub Main()
        Application.EnableVisualStyles()
        ' Cancelling either dialog ends the program, so frmMain only starts after both return OK.
        If New frmDataConnect().ShowDialog() <> DialogResult.OK Then Exit Sub
        If New frmLogin().ShowDialog() <> DialogResult.OK Then Exit Sub
        Application.Run(New frmMain)
    End Sub

    'Ask the user to verify
    Public Function ServiceCodeVerified() As Boolean
        Dim Message As String = "The following action requires authorization " & _
                "Please call us at (555) 010-0199 to complete this action"
        Return ServiceCodeVerified(Message)
    End Function

    Public Function ServiceCodeVerified(ByVal Message As String) As Boolean
        Try
            Dim SecurityHelper As New TCSecurityHelper
            Dim SecCode As String = SecurityHelper.GetServiceCode()
            Dim proc As String = GetRegistryValue(Registry.LocalMachine, "SOFTWARE\\CyviNia\\MelvaLor\\Registration", "4")
            Dim AnswerKey As String = InputBox(Message & vbCrLf & _
                                               "Service Code: " & proc & "-" & SecCode)
            ' The answer is upper-cased before comparing. CInt throws if the service code is not
            ' numeric, and the Catch then handles it.
            If AnswerKey.ToUpper = SecurityHelper.CryptServiceCode(CInt(SecCode)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' After the message, the function reaches its end without a Return and so gives False.
            MessageBox.Show(ex.ToString)
        End Try
    End Function

    Public Function GetRegistryValue(ByVal RootKey As RegistryKey, ByVal SubKey As String, ByVal KeyName As String) As Object
        Try
            Dim regkey As RegistryKey
            regkey = RootKey.OpenSubKey(SubKey, False)
            ' If the subkey is absent, regkey is Nothing and this throws, so the Catch returns an
            ' empty string. A missing value gives Nothing.
            Dim Value As Object = regkey.GetValue(KeyName)
            regkey.Close()
            Return Value
        Catch ex As Exception
            GetRegistryValue = ""
        End Try
    End Function

    Public Function GetConfig(ByVal MyKey As String) As String
        Return GetConfig(MyKey, "")
    End Function

    Public Function GetConfig(ByVal MyKey As String, ByVal DefaultValue As String) As String
        Try
            Dim Value As String = GetRegistryValue(Registry.LocalMachine, "SOFTWARE\\CyviNia\\MelvaLor\\Configuration", MyKey)
            ' In Visual Basic, Nothing equals an empty string here, so a missing value also
            ' returns the default.
            If Value = "" Then
                Return DefaultValue
            Else
                Return Value
            End If
        Catch ex As Exception
            Return DefaultValue
        End Try
    End Function

End Module
