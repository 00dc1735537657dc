Imports System.Data.SqlClient

''' <summary>
''' Each call opens its own connection and closes it in Finally, so no connection outlives a call.
''' </summary>
Public Class DBCommand
    Shared Function NonSonderzeichen(ByVal text As String) As String
        Select Case text
            Case "'"
                text = ""
                Return text
        End Select
        Return text
    End Function

    ''' <summary>
    ''' What the passwort columns hold instead of the password: PBKDF2 (SHA-256) salted with the
    ''' username, lower-cased as the server compares usernames without regard to case.
    ''' </summary>
    Shared Function PasswortHash(ByVal username As String, ByVal passwort As String) As String
        Using pbkdf2 As New System.Security.Cryptography.Rfc2898DeriveBytes(passwort, System.Text.Encoding.UTF8.GetBytes("Job2GoRenvania:" & username.ToLowerInvariant()), 100000, System.Security.Cryptography.HashAlgorithmName.SHA256)
            Return Convert.ToBase64String(pbkdf2.GetBytes(32))
        End Using
    End Function
    ''' <summary>
    ''' Any error in the query returns an empty table instead of throwing, so callers see no rows.
    ''' </summary>
    Shared Function Abfrage(ByVal SelectString As String) As DataTable
        ' SQL-Verbindung
        Dim myConnection As New SqlClient.SqlConnection _
            (System.Configuration.ConfigurationManager.ConnectionStrings("Job2GoRenvania").ConnectionString)

        Dim objDataSet As DataSet = New DataSet
        ' Adapter an die Datenbindung übergeben
        Dim myDataAdapter As New SqlDataAdapter(SelectString, myConnection)

        ' SQL-Verbindung öffnen
        Try
            myConnection.Open()
            ' DataAdapter mit Tabelle füllen
            ' Hinweis: tablename ist ein Bezeichner, unter dem ein
            ' Zugriff auf die Tabelle möglich ist
            myDataAdapter.Fill(objDataSet, "ergebnis")
        Catch ex As Exception

        Finally
            ' SQL-Verbindung schließen
            myConnection.Close()
        End Try

        ' The table exists only if Fill succeeded; otherwise an empty one is returned.
        Return If(objDataSet.Tables("ergebnis"), New DataTable("ergebnis"))
    End Function

    ''' <summary>
    ''' Runs one statement in a transaction. It returns True after commit and False after rollback.
    ''' </summary>
    Shared Function AktionsAbfrage(ByVal AktionString As String) As Boolean
        ' SQL-Verbindung
        Dim myConnection As New SqlClient.SqlConnection _
            (System.Configuration.ConfigurationManager.ConnectionStrings("Job2GoRenvania").ConnectionString)
        Dim myTransaction As SqlTransaction
        Dim flag As Boolean = True

        Dim myCommand As New SqlCommand(AktionString, myConnection)

        ' SQL-Verbindung öffnen
        Try
            myConnection.Open()
            myTransaction = myConnection.BeginTransaction()
            ' ADO.NET rejects a command on a connection with a pending transaction unless the
            ' command is given that transaction.
            myCommand.Transaction = myTransaction
            myCommand.ExecuteNonQuery()
            myTransaction.Commit()

        Catch ex As Exception
            If Not myTransaction Is Nothing Then myTransaction.Rollback()
            flag = False
        Finally
            ' SQL-Verbindung schließen
            myConnection.Close()
        End Try
        Return flag
    End Function
End Class
