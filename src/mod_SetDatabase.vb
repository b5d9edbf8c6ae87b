Imports System.data.OleDb
Module mod_SetDatabase

#Region " Variable Declare Space "

    'Declare and Create Data Base Connecting and Operation Method
    Public Conn As OleDbConnection
    Public Cmd As OleDbCommand
    Public Rd As OleDbDataReader

#End Region

#Region " Set Connect DataBase "

    ''' <summary>
    ''' Opens a new Jet connection to the given file and stores it and the command in the shared
    ''' Conn and Cmd. It then binds Values and runs the statement with ExecuteNonQuery.
    ''' </summary>
    Private Sub SetDatabase(ByVal FileName As String, ByVal sql As String, ByVal Values() As Object)

        'Connect the database use OleDb Method
        Dim strProvider = "Provider=Microsoft.Jet.OLEDB.4.0;"
        Dim strDataSource = "Data Source=" & FileName & ";"
        Dim strPassword = "Jet OLEDB:Database Password=<database-password>"

        Conn = New OleDbConnection(strProvider & strDataSource & strPassword)
        Conn.Open()

        Cmd = New OleDbCommand(sql, Conn)
        ' Values fill the SQL's ? placeholders in order.
        For Each Value As Object In Values
            ' OleDb binds parameters by position, so the "?" name plays no part in matching.
            Cmd.Parameters.AddWithValue("?", Value)
        Next
        Cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Leaves the reader in Rd on the still-open Conn; read Rd fully, then call CloseDatabase.
    ''' </summary>
    Public Sub ReadData(ByVal dbFileName As String, ByVal SQL As String, ByVal ParamArray Values() As Object)

        SetDatabase(dbFileName, SQL, Values)
        Rd = Cmd.ExecuteReader

    End Sub

    Public Sub RunSQL(ByVal dbFileName As String, ByVal SQL As String, ByVal ParamArray Values() As Object)

        SetDatabase(dbFileName, SQL, Values)

    End Sub

    ''' <summary>
    ''' Closes only the connection from the most recent ReadData or RunSQL, because each of those
    ''' calls replaces Conn.
    ''' </summary>
    Public Sub CloseDatabase()

        Conn.Close()

    End Sub

#End Region

End Module
