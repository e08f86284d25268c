Imports System.Data.OleDb
Public Class registrera
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Inserts one Kund row holding the user name and the value from Passwords.Hash(UserName,
    ''' Password), the same value Login_Click later compares against.
    ''' </summary>
    Protected Sub reg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles reg.Click
        Dim connString As String = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=|DataDirectory|ake.mdb"
        Dim cmdText As String = "Insert Into Kund (user, pass) Values (?, ?)"
        Dim sqlNoOfRows As Integer = 0

        Using sqlConn As New OleDbConnection(connString)
            Using sqlComm As New OleDbCommand(cmdText, sqlConn)
                sqlComm.Parameters.AddWithValue("", UserName.Text)
                sqlComm.Parameters.AddWithValue("", Passwords.Hash(UserName.Text, Password.Text))
                sqlConn.Open()
                ' ExecuteNonQuery returns the number of rows affected, so a successful insert
                ' gives 1.
                sqlNoOfRows = sqlComm.ExecuteNonQuery()
            End Using
        End Using
        ' If Open or the insert throws, the handler exits before this check, so only a zero row
        ' count reaches the Else.
        If sqlNoOfRows > 0 Then
            Response.Write("REGGAD!!")
        Else
            Literal2.Text = "Felaktiga reguppgifter"
        End If

    End Sub

End Class
