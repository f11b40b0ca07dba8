Imports TCData

Namespace Global.TeraCashAPI

    ''' <summary>A row of the Users table, read and checked through the data helper it is given.</summary>
    Public Class UserSecurity

        Public Enum UserTypes
            Administrator = 1
        End Enum

        Private ReadOnly Data As TCDataHelper

        Public UID As Integer
        Public UserName As String = ""
        ''' <summary>The 3DES-encrypted password, as the Users table holds it.</summary>
        Public Password As String = ""
        Public UserType As UserTypes

        Public Sub New(ByVal Data As TCDataHelper)
            Me.Data = Data
        End Sub

        ''' <summary>True when a user with this UserName and Password exists.</summary>
        Public Function Authenticate() As Boolean
            Return Query("SELECT * FROM Users WHERE UserName = {0} AND Password = {1}", UserName, Password).Length > 0
        End Function

        ''' <summary>The users whose UserName is the one set.</summary>
        Public Function Find() As UserSecurity()
            Return Query("SELECT * FROM Users WHERE UserName = {0}", UserName)
        End Function

        ''' <summary>The user with that UID, or Nothing.</summary>
        Public Function GetUser(ByVal UID As Integer) As UserSecurity
            Dim users() As UserSecurity = Query("SELECT * FROM Users WHERE UID = {0}", UID)
            Return If(users.Length > 0, users(0), Nothing)
        End Function

        Private Function Query(ByVal SQL As String, ByVal ParamArray Values() As Object) As UserSecurity()
            Dim ds As DataSet = Data.ExecuteDataset(Data.GetConnectionString, SQL, Values)
            Dim users As New List(Of UserSecurity)
            For Each row As DataRow In ds.Tables(0).Rows
                Dim user As New UserSecurity(Data)
                user.UID = CInt(row("UID"))
                user.UserName = row("UserName").ToString
                user.Password = row("Password").ToString
                user.UserType = CType(CInt(row("UserType")), UserTypes)
                users.Add(user)
            Next
            Return users.ToArray
        End Function
    End Class
End Namespace
