Imports System.Data.OleDb
Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Counts the Kund rows whose user and pass both match. OleDb binds ? placeholders by position,
    ''' not by name, so the parameters must be added as user name first, then hashed password.
    ''' </summary>
    Protected Sub Login_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Login.Click
        Dim connString As String = "Provider=Microsoft.Jet.OleDb.4.0;Data Source=|DataDirectory|ake.mdb"
        Dim cmdText As String = "Select Count(*) From Kund Where user = ? And pass = ?"
        Dim sqlNoOfMatch As Integer = 0

        Using sqlConn As New OleDbConnection(connString)
            Using sqlComm As New OleDbCommand(cmdText, sqlConn)
                sqlComm.Parameters.AddWithValue("", UserName.Text)
                ' The password is compared as the value Passwords.Hash returns for this user name
                ' and password, so the column must hold that same hash, which reg_Click writes.
                sqlComm.Parameters.AddWithValue("", Passwords.Hash(UserName.Text, Password.Text))
                sqlConn.Open()
                sqlNoOfMatch = DirectCast(sqlComm.ExecuteScalar(), Integer)
            End Using
        End Using
        ' Any count above zero counts as a login: the user name and the flag "ok" are stored in
        ' Session, then the browser goes to inloggad.aspx.
        If sqlNoOfMatch > 0 Then
            Session.Item("User") = UserName.Text
            Session.Item("inloggad") = "ok"
            Response.Redirect("inloggad.aspx")
        Else
            Literal1.Text = "Felaktiga inloggningsuppgifter"
        End If

    End Sub

End Class
