' Stand-in for DAO, Jet's data access objects (COM, not to be had here). It holds the members that
' this program calls and does their work on the same database file through SQLite
' (Mono.Data.Sqlite). The Jet SQL that the program sends is translated where SQLite differs.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace DAO

    Public Enum DataTypeEnum
        dbInteger = 3
        dbLong = 4
        dbText = 10
    End Enum

    Public Class DBEngine
        Public Function OpenDatabase(ByVal Name As String) As Database
            Return New Database(Name)
        End Function
    End Class

    Public Class Database
        Friend ReadOnly Connection As SqliteConnection

        Friend Sub New(ByVal path As String)
            path = path.Replace("\", "/")
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("データベース ファイルが見つかりません。", path)
            Connection = New SqliteConnection("Data Source=" & path)
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub

        Public Sub Execute(ByVal Query As String)
            Command(Translate(Query)).ExecuteNonQuery()
        End Sub

        ''' <summary>A table's name gives all its rows in table order; anything else is a query.</summary>
        Public Function OpenRecordset(ByVal Name As String) As Recordset
            If Not Regex.IsMatch(Name, "^\s*SELECT\s", RegexOptions.IgnoreCase) Then
                Return New Recordset(Me, "SELECT rowid AS __rowid, * FROM [" & Name & "]", Name)
            End If
            Dim sql As String = Translate(Name)
            ' A query on one table can be edited: its rows carry the rowid.
            Dim m As Match = Regex.Match(sql, "^\s*SELECT\s+(.+?)\s+FROM\s+(\[[^\]]+\]|[^\s\[\];()]+)(\s+(WHERE|ORDER)\s.*)?$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success AndAlso Not Regex.IsMatch(sql, "\sJOIN\s", RegexOptions.IgnoreCase) Then
                Return New Recordset(Me, "SELECT rowid AS __rowid, " & sql.Substring(m.Groups(1).Index), m.Groups(2).Value.Trim("["c, "]"c))
            End If
            Return New Recordset(Me, sql, Nothing)
        End Function

        Public ReadOnly Property TableDefs() As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property

        Public Function CreateTableDef(ByVal Name As String) As TableDef
            Return New TableDef(Me, Name)
        End Function

        Friend Function Command(ByVal sql As String, ParamArray values() As Object) As SqliteCommand
            Dim cmd As New SqliteCommand(sql, Connection)
            For i As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function Query(ByVal sql As String) As DataTable
            Dim data As New DataTable
            Using adapter As New SqliteDataAdapter(Command(sql))
                adapter.Fill(data)
            End Using
            Return data
        End Function

        ''' <summary>Jet SQL into SQLite's, outside the quoted literals.</summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim parts() As String = Regex.Split(sql.Trim().TrimEnd(";"c), "('(?:[^']|'')*')")
            Dim limit As String = ""
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim s As String = parts(i)
                s = Regex.Replace(s, "DELETE\s+\*\s+FROM", "DELETE FROM", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "FROM\s*\((\[[^\]]+\]|[^()\s]+)\)", "FROM $1", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "#([^#]+)#", Function(d) "'" & Date.Parse(d.Groups(1).Value, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd") & "'")
                ' True becomes 1 and False 0 here, whereas Jet's True is -1.
                s = Regex.Replace(s, "\bTrue\b", "1", RegexOptions.IgnoreCase)
                s = Regex.Replace(s, "\bFalse\b", "0", RegexOptions.IgnoreCase)
                Dim top As Match = Regex.Match(s, "SELECT\s+TOP\s+(\d+)\s", RegexOptions.IgnoreCase)
                If top.Success Then
                    limit = " LIMIT " & top.Groups(1).Value
                    s = s.Remove(top.Index, top.Length).Insert(top.Index, "SELECT ")
                End If
                parts(i) = s
            Next
            Return String.Concat(parts) & limit
        End Function
    End Class

    Public Class Recordset
        Private ReadOnly db As Database
        Private ReadOnly table As String
        Private ReadOnly data As DataTable
        Private ReadOnly first As Integer
        Private position As Integer
        Private pending As Dictionary(Of String, Object)
        Private adding As Boolean

        Friend Sub New(ByVal db As Database, ByVal sql As String, ByVal table As String)
            Me.db = db
            Me.table = table
            data = db.Query(sql)
            first = If(table Is Nothing, 0, 1)
        End Sub

        Public ReadOnly Property Fields() As Fields
            Get
                Dim list As New Fields
                For i As Integer = first To data.Columns.Count - 1
                    list.Append(New Field(data.Columns(i).ColumnName, Me, i))
                Next
                Return list
            End Get
        End Property

        Public ReadOnly Property EOF() As Boolean
            Get
                Return position >= data.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Nothing is checked here: DAO raises an error when MoveNext is called with EOF already
        ''' True, while this position just moves past the row count.
        ''' </summary>
        Public Sub MoveNext()
            position += 1
        End Sub

        Public Sub AddNew()
            pending = New Dictionary(Of String, Object)
            adding = True
        End Sub

        Public Sub Edit()
            pending = New Dictionary(Of String, Object)
            adding = False
        End Sub

        ''' <summary>Writes the new or edited record to the table.</summary>
        Public Sub Update(Optional ByVal UpdateType As Integer = 1, Optional ByVal Force As Boolean = False)
            Dim names As New List(Of String)(pending.Keys)
            Dim values As New List(Of Object)
            For Each n As String In names
                values.Add(pending(n))
            Next
            Dim marks As IEnumerable(Of String) = names.Select(Function(n, i) "@p" & i)
            If adding Then
                If names.Count = 0 Then
                    db.Command("INSERT INTO [" & table & "] DEFAULT VALUES").ExecuteNonQuery()
                Else
                    db.Command("INSERT INTO [" & table & "] ([" & String.Join("], [", names) & "]) VALUES (" & String.Join(", ", marks) & ")", values.ToArray()).ExecuteNonQuery()
                End If
            ElseIf names.Count > 0 Then
                values.Add(data.Rows(position)(0))
                db.Command("UPDATE [" & table & "] SET " & String.Join(", ", names.Select(Function(n, i) "[" & n & "] = @p" & i)) & " WHERE rowid = @p" & names.Count, values.ToArray()).ExecuteNonQuery()
                For Each n As String In names
                    data.Rows(position)(n) = If(pending(n), DBNull.Value)
                Next
            End If
            pending = Nothing
        End Sub

        Public Sub Delete()
            db.Command("DELETE FROM [" & table & "] WHERE rowid = @p0", data.Rows(position)(0)).ExecuteNonQuery()
        End Sub

        ''' <summary>
        ''' Empty here: DAO's Close releases the recordset and later use raises an error, while this
        ''' one stays readable.
        ''' </summary>
        Public Sub Close()
        End Sub

        Friend Property Value(ByVal index As Integer) As Object
            Get
                Dim name As String = data.Columns(index).ColumnName
                If pending IsNot Nothing AndAlso pending.ContainsKey(name) Then Return pending(name)
                If adding AndAlso pending IsNot Nothing Then Return DBNull.Value
                If EOF Then Throw New InvalidOperationException("カレント レコードがありません。")
                Return data.Rows(position)(index)
            End Get
            Set(ByVal v As Object)
                ' Jet writes a date into a text field as its text.
                If TypeOf v Is Date AndAlso data.Columns(index).DataType Is GetType(String) Then v = CStr(v)
                pending(data.Columns(index).ColumnName) = v
            End Set
        End Property
    End Class

    Public Class Fields
        Private ReadOnly list As New List(Of Field)

        ''' <summary>A field by its position or its name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                If TypeOf Index Is String Then
                    Dim f As Field = list.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                    If f Is Nothing Then Throw New ArgumentException("項目が見つかりません: " & CStr(Index))
                    Return f
                End If
                Return list(CInt(Index))
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Sub Append(ByVal Item As Field)
            list.Add(Item)
        End Sub
    End Class

    Public Class Field
        Private ReadOnly owner As Recordset
        Private ReadOnly index As Integer
        Public ReadOnly Name As String
        Public ReadOnly Type As DataTypeEnum
        Public ReadOnly Size As Integer

        Friend Sub New(ByVal name As String, ByVal owner As Recordset, ByVal index As Integer)
            Me.Name = name
            Me.owner = owner
            Me.index = index
        End Sub

        Friend Sub New(ByVal name As String, ByVal type As DataTypeEnum, ByVal size As Integer)
            Me.Name = name
            Me.Type = type
            Me.Size = size
        End Sub

        Public Property Value() As Object
            Get
                Return owner.Value(index)
            End Get
            Set(ByVal v As Object)
                owner.Value(index) = v
            End Set
        End Property
    End Class

    Public Class TableDefs
        Private ReadOnly db As Database
        Private ReadOnly names As New List(Of String)

        Friend Sub New(ByVal db As Database)
            Me.db = db
            ' Tables named sqlite... are left out and the rest come in creation order; DAO's
            ' TableDefs also lists Jet's MSys system tables.
            For Each row As DataRow In db.Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite%' ORDER BY rowid").Rows
                names.Add(CStr(row(0)))
            Next
        End Sub

        ''' <summary>
        ''' Only a position is taken here; DAO's TableDefs also accepts a table name.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As TableDef
            Get
                Return New TableDef(db, names(Index))
            End Get
        End Property

        Public ReadOnly Property Count() As Integer
            Get
                Return names.Count
            End Get
        End Property

        Public Sub Delete(ByVal Name As String)
            db.Command("DROP TABLE [" & Name & "]").ExecuteNonQuery()
        End Sub

        ''' <summary>Makes the table with the fields appended to its TableDef.</summary>
        Public Sub Append(ByVal Item As TableDef)
            Dim columns As New List(Of String)
            For i As Integer = 0 To Item.Fields.Count - 1
                Dim f As Field = Item.Fields(i)
                Select Case f.Type
                    Case DataTypeEnum.dbInteger : columns.Add("[" & f.Name & "] SMALLINT")
                    Case DataTypeEnum.dbLong : columns.Add("[" & f.Name & "] INT")
                    Case Else : columns.Add("[" & f.Name & "] VARCHAR(" & If(f.Size > 0, f.Size, 255) & ")")
                End Select
            Next
            db.Command("CREATE TABLE [" & Item.Name & "] (" & String.Join(", ", columns) & ")").ExecuteNonQuery()
        End Sub
    End Class

    Public Class TableDef
        Public ReadOnly Name As String
        Public ReadOnly Fields As New Fields

        ''' <summary>A new table's definition, or an existing table's with its fields.</summary>
        Friend Sub New(ByVal db As Database, ByVal name As String)
            Me.Name = name
            For Each row As DataRow In db.Query("PRAGMA table_info([" & name & "])").Rows
                Dim type As String = CStr(row("type")).ToUpperInvariant()
                Dim size As Match = Regex.Match(type, "\((\d+)\)")
                Fields.Append(New Field(CStr(row("name")), If(type.StartsWith("SMALLINT"), DataTypeEnum.dbInteger, If(type.StartsWith("INT"), DataTypeEnum.dbLong, DataTypeEnum.dbText)), If(size.Success, CInt(size.Groups(1).Value), 0)))
            Next
        End Sub

        Public Function CreateField(ByVal Name As String, ByVal Type As DataTypeEnum, Optional ByVal Size As Integer = 0) As Field
            Return New Field(Name, Type, Size)
        End Function
    End Class

End Namespace
