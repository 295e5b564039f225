' Stand-in for the InTheHand ADOCE libraries of Windows CE (InTheHand.AdoceNet and
' InTheHand.Data.Adoce), which no package registry serves. It holds only the members EngCalc
' calls, and each does its work on a SQLite database file through Mono.Data.Sqlite.
Imports System.Collections.Generic
Imports System.Data
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace InTheHand.AdoceNet

    ''' <summary>
    ''' A connection to one database file. Recordsets query through it while it is open.
    ''' </summary>
    Public Class Connection
        Friend Database As SqliteConnection

        Public Sub Open(ByVal fileName As String)
            Database = New SqliteConnection("Data Source=" & fileName)
            Database.Open()
        End Sub

        Public Sub Close()
            Database.Close()
        End Sub
    End Class

    ''' <summary>
    ''' The rows of one query with a cursor on the current row. BOF is the place before the first
    ''' row and EOF the place after the last; both hold when no row matched.
    ''' </summary>
    Public Class Recordset
        Private mSource As String
        Private mConnection As Connection
        Private mNames() As String = {}
        Private mRows As New List(Of Object())
        Private mPosition As Integer
        Private mNewRow() As Object

        Public Sub Open(ByVal source As String, ByVal activeConnection As Connection, _
                        Optional ByVal cursorType As Integer = 0, Optional ByVal lockType As Integer = 0)
            Dim rows As New List(Of Object())
            Using command As New SqliteCommand(source, activeConnection.Database), reader As SqliteDataReader = command.ExecuteReader()
                Dim names(reader.FieldCount - 1) As String
                For i As Integer = 0 To names.Length - 1
                    names(i) = reader.GetName(i)
                Next
                While reader.Read()
                    Dim row(names.Length - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                End While
                mNames = names
            End Using
            mSource = source
            mConnection = activeConnection
            mRows = rows
            mPosition = 0
            mNewRow = Nothing
        End Sub

        Public ReadOnly Property BOF() As Boolean
            Get
                Return mRows.Count = 0 OrElse mPosition < 0
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return mRows.Count = 0 OrElse mPosition >= mRows.Count
            End Get
        End Property

        Public Sub MoveNext()
            mPosition += 1
        End Sub

        Public Sub MovePrevious()
            mPosition -= 1
        End Sub

        Public Sub MoveLast()
            mPosition = mRows.Count - 1
        End Sub

        Public ReadOnly Property Fields() As Fields
            Get
                Return New Fields(Me, mNames)
            End Get
        End Property

        ''' <summary>
        ''' Starts a new row: its fields are set through Fields and written by Update.
        ''' </summary>
        Public Sub AddNew()
            mNewRow = New Object(mNames.Length - 1) {}
            For i As Integer = 0 To mNewRow.Length - 1
                mNewRow(i) = DBNull.Value
            Next
        End Sub

        ''' <summary>
        ''' Inserts the row begun by AddNew into the table that the opening SELECT reads.
        ''' </summary>
        Public Sub Update()
            Dim table As String = Regex.Match(mSource, "\bfrom\s+(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
            Dim columns(mNames.Length - 1), marks(mNames.Length - 1) As String
            Using command As New SqliteCommand(mConnection.Database)
                For i As Integer = 0 To mNames.Length - 1
                    columns(i) = """" & mNames(i) & """"
                    marks(i) = "@p" & i
                    command.Parameters.AddWithValue(marks(i), mNewRow(i))
                Next
                command.CommandText = "insert into " & table & " (" & String.Join(",", columns) & ") values (" & String.Join(",", marks) & ")"
                command.ExecuteNonQuery()
            End Using
            mRows.Add(mNewRow)
            mPosition = mRows.Count - 1
            mNewRow = Nothing
        End Sub

        Public Sub Close()
            mRows = New List(Of Object())
            mNewRow = Nothing
        End Sub

        Friend Function GetValue(ByVal index As Integer) As Object
            If mNewRow IsNot Nothing Then Return mNewRow(index)
            If BOF OrElse EOF Then
                Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
            End If
            Return mRows(mPosition)(index)
        End Function

        Friend Sub SetValue(ByVal index As Integer, ByVal value As Object)
            If mNewRow Is Nothing Then Throw New InvalidOperationException("No row was begun with AddNew.")
            mNewRow(index) = value
        End Sub
    End Class

    ''' <summary>
    ''' The columns of a recordset, by position.
    ''' </summary>
    Public Class Fields
        Private mRecordset As Recordset
        Private mNames() As String

        Friend Sub New(ByVal recordset As Recordset, ByVal names() As String)
            mRecordset = recordset
            mNames = names
        End Sub

        Public ReadOnly Property Count() As Integer
            Get
                Return mNames.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Field
            Get
                Return New Field(mRecordset, index, mNames(index))
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One column: its name, and its value in the current row (DBNull for NULL).
    ''' </summary>
    Public Class Field
        Private mRecordset As Recordset
        Private mIndex As Integer
        Public ReadOnly Name As String

        Friend Sub New(ByVal recordset As Recordset, ByVal index As Integer, ByVal name As String)
            mRecordset = recordset
            mIndex = index
            Me.Name = name
        End Sub

        Public Property Value() As Object
            Get
                Return mRecordset.GetValue(mIndex)
            End Get
            Set(ByVal value As Object)
                mRecordset.SetValue(mIndex, value)
            End Set
        End Property
    End Class

End Namespace

Namespace InTheHand.Data.Adoce

    ''' <summary>
    ''' A connection to one database file for data adapters.
    ''' </summary>
    Public Class AdoceConnection
        Friend Database As SqliteConnection

        Public Sub New(ByVal fileName As String)
            Database = New SqliteConnection("Data Source=" & fileName)
        End Sub

        Public Sub Open()
            Database.Open()
        End Sub
    End Class

    ''' <summary>
    ''' Fills a DataSet with the rows of a SELECT.
    ''' </summary>
    Public Class AdoceDataAdapter
        Private mAdapter As SqliteDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As AdoceConnection)
            mAdapter = New SqliteDataAdapter(selectCommandText, selectConnection.Database)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Return mAdapter.Fill(dataSet, srcTable)
        End Function
    End Class

End Namespace
