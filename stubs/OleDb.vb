' Stand-in for the Jet OLE DB provider, which this machine lacks: the classes and members the
' program calls, handing the work to SQLite through Mono.Data.Sqlite. Compiled into the program,
' so these types win over System.Data's own OleDb classes.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend Sqlite As New SqliteConnection
        Public Property ConnectionString As String

        ''' <summary>
        ''' Opens the file named by Data Source, with this machine's path separators. A file that
        ''' isn't there fails to open and is not created.
        ''' </summary>
        Public Sub Open()
            Dim Parts As New Common.DbConnectionStringBuilder
            Parts.ConnectionString = ConnectionString
            Dim File As String = CStr(Parts("Data Source")).Replace("\"c, IO.Path.DirectorySeparatorChar)
            If Not IO.File.Exists(File) Then Throw New IO.FileNotFoundException("No database", File)
            Sqlite.ConnectionString = "Data Source=" & File
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Friend Sqlite As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Sqlite = New SqliteDataAdapter(selectCommandText, selectConnection.Sqlite)
        End Sub

        Public Property MissingSchemaAction As MissingSchemaAction
            Get
                Return Sqlite.MissingSchemaAction
            End Get
            Set(ByVal value As MissingSchemaAction)
                Sqlite.MissingSchemaAction = value
            End Set
        End Property

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Fill(dataSet, srcTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return Sqlite.Update(dataSet, srcTable)
        End Function
    End Class

    ''' <summary>
    ''' Attached to an adapter, it makes the INSERT, UPDATE and DELETE commands Update needs.
    ''' </summary>
    Public Class OleDbCommandBuilder
        Public Sub New(ByVal adapter As OleDbDataAdapter)
            Dim Builder As New SqliteCommandBuilder(adapter.Sqlite)
        End Sub
    End Class

End Namespace
