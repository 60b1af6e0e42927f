' Stand-in for Microsoft DAO (Access/Jet through COM): the members the program calls, on SQLite through Mono.Data.Sqlite.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports Microsoft.VisualBasic
Imports Mono.Data.Sqlite

Namespace DAO
    Public Enum RecordsetTypeEnum
        dbOpenDynaset = 2
    End Enum
    Public Enum RecordsetOptionEnum
        dbSeeChanges = 512
    End Enum
    Public Enum LockTypeEnum
        dbOptimistic = 3
    End Enum
    Public Enum DataTypeEnum
        dbBoolean = 1
        dbInteger = 3
        dbLong = 4
        dbSingle = 6
        dbDouble = 7
        dbDate = 8
        dbText = 10
    End Enum

    ' Files keep their .mdb names and are SQLite databases. A column's declared type "DAO<code>_<affinity>" keeps
    ' DAO's type code; dates are OLE Automation dates (REAL days, as Jet's), booleans -1/0.
    Friend Module Jet
        Friend Sub Fail(ByVal n As Integer, ByVal msg As String)
            Err.Raise(n, "DAO", msg)
        End Sub
        Friend Function FixPath(ByVal p As String) As String
            Return p.Replace("\", "/")
        End Function
        Friend Function Q(ByVal name As String) As String
            Return """" & name.Replace("""", """""") & """"
        End Function
        Friend Function Decl(ByVal t As Short) As String
            Return "DAO" & t & If(t = DataTypeEnum.dbText, "_TEXT", If(t >= DataTypeEnum.dbSingle AndAlso t <= DataTypeEnum.dbDate, "_REAL", "_INT"))
        End Function
        Friend Function Code(ByVal decl As String) As Short
            Return If(decl IsNot Nothing AndAlso decl.StartsWith("DAO"), CShort(Val(decl.Substring(3))), 0S)
        End Function
        ' A value as DAO gives it for a field of type t (0: as SQLite has it).
        Friend Function ToDao(ByVal v As Object, ByVal t As Short) As Object
            If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
            Select Case t
                Case DataTypeEnum.dbBoolean : Return CBool(v)
                Case DataTypeEnum.dbInteger : Return CShort(v)
                Case DataTypeEnum.dbLong : Return CInt(v)
                Case DataTypeEnum.dbSingle : Return CSng(v)
                Case DataTypeEnum.dbDouble : Return CDbl(v)
                Case DataTypeEnum.dbDate : Return If(TypeOf v Is Date OrElse TypeOf v Is String, CDate(v), Date.FromOADate(CDbl(v)))
                Case DataTypeEnum.dbText : Return CStr(v)
            End Select
            If TypeOf v Is Long AndAlso Math.Abs(CLng(v)) <= Integer.MaxValue Then Return CInt(v)
            Return v
        End Function
        ' A value as SQLite stores it.
        Friend Function ToDb(ByVal v As Object) As Object
            If TypeOf v Is Date Then Return CDate(v).ToOADate()
            If TypeOf v Is Boolean Then Return If(CBool(v), -1L, 0L)
            If TypeOf v Is Single Then Return CDbl(v)
            Return If(v, DBNull.Value)
        End Function
    End Module

    Public Class DBEngine
        Private ReadOnly Ws As New Workspace
        ''' <summary>
        ''' Item is ignored, so every index gives the one shared workspace; DAO's Workspaces
        ''' collection looks the workspace up by index or name and raises an error for one that is
        ''' not found.
        ''' </summary>
        Public ReadOnly Property Workspaces(ByVal Item As Object) As Workspace
            Get
                Return Ws
            End Get
        End Property
        Public Sub CompactDatabase(ByVal SrcName As String, ByVal DstName As String)
            If Not File.Exists(FixPath(SrcName)) Then Fail(3024, "Could not find file '" & SrcName & "'.")
            If File.Exists(FixPath(DstName)) Then Fail(3204, "Database already exists.")
            Using c As New SqliteConnection("Data Source=" & FixPath(SrcName))
                c.Open()
                Using cmd = c.CreateCommand()
                    cmd.CommandText = "VACUUM INTO @p0"
                    cmd.Parameters.AddWithValue("@p0", FixPath(DstName))
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub
    End Class

    Public Class Workspace
        ''' <summary>
        ''' Locale is ignored here, while DAO uses it to set the new database's collating order.
        ''' </summary>
        Public Function CreateDatabase(ByVal Name As String, ByVal Locale As String) As Database
            If File.Exists(FixPath(Name)) Then Fail(3204, "Database already exists.")
            Return New Database(FixPath(Name))
        End Function
        ''' <summary>
        ''' Options and ReadOnly are ignored, so the file is always opened for reading and writing;
        ''' in DAO, ReadOnly True opens the database read-only and Options True opens it
        ''' exclusively.
        ''' </summary>
        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = False, Optional ByVal [ReadOnly] As Object = False) As Database
            If Not File.Exists(FixPath(Name)) Then Fail(3024, "Could not find file '" & Name & "'.")
            Return New Database(FixPath(Name))
        End Function
    End Class

    ' A linked table is a row of MSysLinks in the linking file; its source file is attached to the connection, so
    ' the link's name (the same as the source table's) reaches the source table in every statement. Statements
    ' take turns on the connection (受信リスト reads in a background thread while records arrive), as DAO's calls do.
    Public Class Database
        Private ReadOnly Con As SqliteConnection
        Private ReadOnly Links As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)
        Private Attached As Integer

        Shared Sub New()
            For Each f In {GetType(JetInt), GetType(JetCDate), GetType(JetSwitch), GetType(JetPow), GetType(JetStDev)}
                SqliteFunction.RegisterFunction(f)
            Next
        End Sub

        Friend Sub New(ByVal path As String)
            Con = New SqliteConnection("Data Source=" & path)
            Con.Open()
            Run("CREATE TABLE IF NOT EXISTS MSysLinks (Name TEXT, SourceTableName TEXT, Connect TEXT)")
            For Each r In Rows("SELECT Name, SourceTableName, Connect FROM MSysLinks")
                Link(CStr(r(0)), CStr(r(1)), CStr(r(2)))
            Next
        End Sub

        Friend Sub Link(ByVal name As String, ByVal src As String, ByVal connect As String)
            Dim file = FixPath(connect.Substring(connect.ToUpper.IndexOf("DATABASE=") + 9))
            Dim l = Links.Values.FirstOrDefault(Function(x) x(2) = file)
            If l Is Nothing Then
                Attached += 1
                l = {"L" & Attached, "", file}
                If IO.File.Exists(file) Then Run("ATTACH DATABASE @p0 AS " & l(0), file)
            End If
            Links(name) = {l(0), src, file}
        End Sub

        Friend Sub Unlink(ByVal name As String)
            Dim a = Links(name)(0)
            Links.Remove(name)
            Run("DELETE FROM MSysLinks WHERE Name = @p0", name)
            If Not Links.Values.Any(Function(x) x(0) = a) AndAlso Rows("PRAGMA database_list").Any(Function(r) CStr(r(1)) = a) Then Run("DETACH DATABASE " & a)
        End Sub

        Friend Function IsLink(ByVal name As String) As Boolean
            Return Links.ContainsKey(name)
        End Function
        Friend Function IsTable(ByVal name As String) As Boolean
            Return Rows("SELECT 1 FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", name).Count > 0
        End Function
        ' schema."table" where a table (or the source of a link) lives
        Friend Function Qualified(ByVal name As String) As String
            If Links.ContainsKey(name) Then Return Links(name)(0) & "." & Q(Links(name)(1))
            Return "main." & Q(name)
        End Function

        Friend ReadOnly Property Lock As Object
            Get
                Return Con
            End Get
        End Property
        Friend Function Cmd(ByVal text As String, ByVal p() As Object) As SqliteCommand
            Dim c = Con.CreateCommand()
            c.CommandText = text
            For i = 0 To p.Length - 1
                c.Parameters.AddWithValue("@p" & i, ToDb(p(i)))
            Next
            Return c
        End Function
        Friend Function Run(ByVal text As String, ByVal ParamArray p() As Object) As Integer
            SyncLock Con
                Using c = Cmd(text, p)
                    Return c.ExecuteNonQuery()
                End Using
            End SyncLock
        End Function
        Friend Function Rows(ByVal text As String, ByVal ParamArray p() As Object) As List(Of Object())
            Dim l As New List(Of Object())
            SyncLock Con
                Using c = Cmd(text, p), r = c.ExecuteReader()
                    While r.Read()
                        Dim v(r.FieldCount - 1) As Object
                        r.GetValues(v)
                        l.Add(v)
                    End While
                End Using
            End SyncLock
            Return l
        End Function

        Public ReadOnly Property TableDefs As TableDefs
            Get
                Return New TableDefs(Me)
            End Get
        End Property
        Public Function CreateTableDef(Optional ByVal Name As Object = "") As TableDef
            Return New TableDef(Nothing, CStr(Name))
        End Function
        ''' <summary>
        ''' Type, Options and LockEdit are ignored, so every recordset is the dynaset described at
        ''' Recordset; DAO opens a table-type recordset by default when Name is a local table, and
        ''' honours the requested type and locking.
        ''' </summary>
        Public Function OpenRecordset(ByVal Name As String, Optional ByVal [Type] As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            Return New Recordset(Me, New JetSql(Name))
        End Function
        ''' <summary>
        ''' Options is ignored here, including dbFailOnError, with which DAO rolls back the
        ''' statement's changes when it fails.
        ''' </summary>
        Public Sub Execute(ByVal Query As String, Optional ByVal Options As Object = Nothing)
            Run(New JetSql(Query).Text)
        End Sub
        Public Sub Close()
            Con.Close()
            Con.Dispose()
        End Sub
    End Class

    Public Class TableDefs
        Private ReadOnly Db As Database
        Friend Sub New(ByVal db As Database)
            Me.Db = db
        End Sub
        Default Public ReadOnly Property Item(ByVal Index As Object) As TableDef
            Get
                If Not Db.IsLink(Index) AndAlso Not Db.IsTable(Index) Then Fail(3265, "Item not found in this collection.")
                Return New TableDef(Db, CStr(Index))
            End Get
        End Property
        Public Sub Append(ByVal [Object] As TableDef)
            Dim td = [Object]
            If Db.IsLink(td.Name) OrElse Db.IsTable(td.Name) Then Fail(3010, "Table '" & td.Name & "' already exists.")
            If td.Connect <> "" Then
                Db.Run("INSERT INTO MSysLinks VALUES (@p0, @p1, @p2)", td.Name, td.SourceTableName, td.Connect)
                Db.Link(td.Name, td.SourceTableName, td.Connect)
            Else
                Db.Run("CREATE TABLE " & Q(td.Name) & " (" & String.Join(", ", td.Pending.Select(Function(f) Q(f.Name) & " " & Decl(f.Type))) & ")")
            End If
            td.Db = Db
        End Sub
        Public Sub Delete(ByVal Name As String)
            If Db.IsLink(Name) Then
                Db.Unlink(Name)
            ElseIf Db.IsTable(Name) Then
                Db.Run("DROP TABLE " & Q(Name))
            Else
                Fail(3265, "Item not found in this collection.")
            End If
        End Sub
        ''' <summary>
        ''' The body is empty here. Item and Append already read the database on each call, so there
        ''' is nothing to reread. In DAO, Refresh updates the collection to show schema changes.
        ''' </summary>
        Public Sub Refresh()
        End Sub
    End Class

    Public Class TableDef
        Friend Db As Database
        Friend ReadOnly Name As String
        Friend ReadOnly Pending As New List(Of Field)
        Public Property SourceTableName As String = ""
        Public Property Connect As String = ""

        Friend Sub New(ByVal db As Database, ByVal name As String)
            Me.Db = db
            Me.Name = name
        End Sub
        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Me, Nothing)
            End Get
        End Property
        Public Function CreateField(Optional ByVal Name As Object = "", Optional ByVal [Type] As Object = DataTypeEnum.dbText) As Field
            Return New Field(CStr(Name), CShort([Type]), Nothing, 0)
        End Function
        Friend Function List() As List(Of Field)
            If Db Is Nothing Then Return Pending
            Dim qn = Db.Qualified(Name), dot = qn.IndexOf(".")
            Return Db.Rows("PRAGMA " & qn.Substring(0, dot) & ".table_info(" & qn.Substring(dot + 1) & ")").Select(Function(r) New Field(CStr(r(1)), Code(CStr(r(2))), Nothing, 0)).ToList()
        End Function
        Friend Sub Add(ByVal f As Field)
            If Db Is Nothing Then
                Pending.Add(f)
            Else
                Db.Run("ALTER TABLE " & Db.Qualified(Name) & " ADD COLUMN " & Q(f.Name) & " " & Decl(f.Type))
            End If
        End Sub
        Friend Sub Drop(ByVal name As String)
            Db.Run("ALTER TABLE " & Db.Qualified(Me.Name) & " DROP COLUMN " & Q(name))
        End Sub
    End Class

    ' The fields of a TableDef (columns) or of a Recordset (its current record).
    Public Class Fields
        Private ReadOnly Td As TableDef, Rs As Recordset
        Friend Sub New(ByVal td As TableDef, ByVal rs As Recordset)
            Me.Td = td
            Me.Rs = rs
        End Sub
        Private Function List() As List(Of Field)
            If Td IsNot Nothing Then Return Td.List()
            Return Rs.Names.Select(Function(n, i) New Field(n, Rs.Types(i), Rs, i)).ToList()
        End Function
        Public ReadOnly Property Count As Short
            Get
                Return List.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(ByVal Index As Object) As Field
            Get
                Dim l = List(), f As Field = Nothing
                If TypeOf Index Is String Then
                    f = l.Find(Function(x) String.Equals(x.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
                ElseIf Index >= 0 AndAlso Index < l.Count Then
                    f = l(Index)
                End If
                If f Is Nothing Then Fail(3265, "Item not found in this collection.")
                Return f
            End Get
        End Property
        Public Sub Append(ByVal [Object] As Field)
            Td.Add([Object])
        End Sub
        Public Sub Delete(ByVal Name As String)
            Td.Drop(Name)
        End Sub
    End Class

    Public Class Field
        Private ReadOnly Rs As Recordset, Ix As Integer
        Public ReadOnly Property Name As String
        Public ReadOnly Property Type As Short
        Friend Sub New(ByVal name As String, ByVal type As Short, ByVal rs As Recordset, ByVal ix As Integer)
            Me.Name = name
            Me.Type = type
            Me.Rs = rs
            Me.Ix = ix
        End Sub
        Public Property Value As Object
            Get
                Return Rs.GetValue(Ix)
            End Get
            Set(ByVal v As Object)
                Rs.SetValue(Ix, v)
            End Set
        End Property
    End Class

    ' A dynaset: every record of the query is read at open. When the query reads one table (no join, grouping or
    ' aggregate), each record keeps its rowid, through which Edit, AddNew and Delete reach the table.
    Public Class Recordset
        Private ReadOnly Db As Database, Sql As JetSql
        Friend ReadOnly Names As New List(Of String), Types As New List(Of Short)
        Private ReadOnly Recs As New List(Of Object()), Rids As New List(Of Long)
        Private Pos As Integer, Gone As Boolean, Mode As Integer, Buf() As Object, Dirty() As Boolean

        Friend Sub New(ByVal db As Database, ByVal sql As JetSql)
            Me.Db = db
            Me.Sql = sql
            Fetch(sql.Text, -1)
        End Sub

        ' Reads the records of text: appended, or (at >= 0) put in place of record at.
        Private Sub Fetch(ByVal text As String, ByVal at As Integer, ByVal ParamArray p() As Object)
            Dim o = If(Sql.Table Is Nothing, 0, 1)
            SyncLock Db.Lock
                Using c = Db.Cmd(text, p), r = c.ExecuteReader()
                    If Names.Count = 0 Then
                        For i = o To r.FieldCount - 1
                            Names.Add(r.GetName(i))
                            Types.Add(If(Sql.Dates.Contains(i - o), CShort(DataTypeEnum.dbDate), Code(r.GetDataTypeName(i))))
                        Next
                    End If
                    While r.Read()
                        Dim v(Names.Count - 1) As Object
                        For i = 0 To v.Length - 1
                            v(i) = ToDao(r.GetValue(i + o), Types(i))
                        Next
                        If at >= 0 Then
                            Recs(at) = v
                        Else
                            Recs.Add(v)
                            If o = 1 Then Rids.Add(r.GetInt64(0))
                        End If
                    End While
                End Using
            End SyncLock
        End Sub

        Private Sub NeedCurrent()
            If Gone OrElse Pos < 0 OrElse Pos >= Recs.Count Then Fail(3021, "No current record.")
        End Sub
        Private Sub NeedTable()
            If Sql.Table Is Nothing Then Fail(3027, "Cannot update. Database or object is read-only.")
        End Sub

        Friend Function GetValue(ByVal i As Integer) As Object
            If Mode <> 0 Then Return Buf(i)
            NeedCurrent()
            Return Recs(Pos)(i)
        End Function
        Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
            If Mode = 0 Then Fail(3020, "Update or CancelUpdate without AddNew or Edit.")
            Buf(i) = ToDao(v, Types(i))
            Dirty(i) = True
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                Return New Fields(Nothing, Me)
            End Get
        End Property
        Public ReadOnly Property EOF As Boolean
            Get
                Return Not Gone AndAlso Pos >= Recs.Count
            End Get
        End Property
        ''' <summary>
        ''' Every record is read when the recordset opens, so this is the full count at once; in
        ''' DAO, a dynaset's RecordCount counts only the records reached so far until MoveLast is
        ''' called.
        ''' </summary>
        Public ReadOnly Property RecordCount As Integer
            Get
                Return Recs.Count
            End Get
        End Property

        Public Sub MoveFirst()
            If Recs.Count = 0 Then Fail(3021, "No current record.")
            Pos = 0 : Gone = False : Mode = 0
        End Sub
        Public Sub MoveLast(Optional ByVal Options As Integer = 0)
            If Recs.Count = 0 Then Fail(3021, "No current record.")
            Pos = Recs.Count - 1 : Gone = False : Mode = 0
        End Sub
        Public Sub MoveNext()
            If Not Gone Then
                NeedCurrent()
                Pos += 1
            End If
            Gone = False : Mode = 0
        End Sub
        ''' <summary>
        ''' StartBookmark is ignored, so the move always counts from the current record (or from the
        ''' gap a Delete left); DAO counts from the bookmarked record when one is given.
        ''' </summary>
        Public Sub Move(ByVal Rows As Integer, Optional ByVal StartBookmark As Object = Nothing)
            If Not Gone Then NeedCurrent()
            Pos = Math.Max(-1, Math.Min(Recs.Count, If(Gone, Pos - 1, Pos) + Rows))
            Gone = False : Mode = 0
        End Sub

        Public Sub AddNew()
            NeedTable()
            Mode = 2
            Buf = Enumerable.Repeat(Of Object)(DBNull.Value, Names.Count).ToArray()
            Dirty = New Boolean(Names.Count - 1) {}
        End Sub
        Public Sub Edit()
            NeedTable()
            NeedCurrent()
            Mode = 1
            Buf = CType(Recs(Pos).Clone(), Object())
            Dirty = New Boolean(Names.Count - 1) {}
        End Sub
        ''' <summary>
        ''' UpdateType and Force are ignored; the changed columns are always written at once.
        ''' </summary>
        Public Sub Update(Optional ByVal UpdateType As Integer = 1, Optional ByVal Force As Boolean = False)
            If Mode = 0 Then Fail(3020, "Update or CancelUpdate without AddNew or Edit.")
            Dim cols = Enumerable.Range(0, Names.Count).Where(Function(i) Dirty(i)).ToList()
            Dim vals = cols.Select(Function(i) Buf(i)).ToList()
            If Mode = 2 Then
                SyncLock Db.Lock
                    Db.Run("INSERT INTO " & Sql.Table & " (" & String.Join(", ", cols.Select(Function(i) Q(Names(i)))) & ") VALUES (" &
                           String.Join(", ", cols.Select(Function(i, k) "@p" & k)) & ")", vals.ToArray())
                    Fetch(Sql.Sel & " WHERE rowid = last_insert_rowid()", -1)
                End SyncLock
            ElseIf cols.Count > 0 Then
                vals.Add(Rids(Pos))
                Db.Run("UPDATE " & Sql.Table & " SET " & String.Join(", ", cols.Select(Function(i, k) Q(Names(i)) & " = @p" & k)) &
                       " WHERE rowid = @p" & cols.Count, vals.ToArray())
                Fetch(Sql.Sel & " WHERE rowid = @p0", Pos, Rids(Pos))
            End If
            Mode = 0
        End Sub
        Public Sub Delete()
            NeedTable()
            NeedCurrent()
            Db.Run("DELETE FROM " & Sql.Table & " WHERE rowid = @p0", Rids(Pos))
            Recs.RemoveAt(Pos)
            Rids.RemoveAt(Pos)
            Gone = True : Mode = 0
        End Sub
        ''' <summary>
        ''' This only empties the records, so the object can still be used and reports no records;
        ''' in DAO, any use of a closed recordset raises an error.
        ''' </summary>
        Public Sub Close()
            Recs.Clear()
            Rids.Clear()
        End Sub
    End Class

    ' Jet SQL as the program writes it, in SQLite's words: #date# (current culture) becomes its number of days,
    ' a ^ b JETPOW(a, b), AS <number> a quoted name, WITH PRIMARY a unique index, DISTINCT sorts as Jet's does;
    ' INT, CDATE, SWITCH and STDEV are functions registered below. For a SELECT it also notes which columns are
    ' CDATE(...) (Dates), and, when the records can be updated, the table and the rowid query (Table, Sel).
    Friend Class JetSql
        Friend ReadOnly Text As String, Table As String, Sel As String
        Friend ReadOnly Dates As New List(Of Integer)

        Friend Sub New(ByVal jet As String)
            Dim t = Tokens(jet)
            If t.Count > 0 AndAlso t(t.Count - 1) = ";" Then t.RemoveAt(t.Count - 1)
            For k = 1 To t.Count - 1
                If Char.IsDigit(t(k)(0)) AndAlso U(t(k - 1)) = "AS" Then t(k) = Q(t(k))
            Next
            Dim p = t.IndexOf("^")
            While p > 0
                Dim a = Operand(t, p - 1, -1), b = Operand(t, p + 1, 1)
                Dim x = {"JETPOW", "("}.Concat(t.GetRange(a, p - a)).Concat({","}).Concat(t.GetRange(p + 1, b - p)).Concat({")"}).ToList()
                t.RemoveRange(a, b - a + 1)
                t.InsertRange(a, x)
                p = t.IndexOf("^")
            End While
            If t.Count > 2 AndAlso U(t(0)) = "CREATE" AndAlso U(t(1)) = "INDEX" Then
                p = t.FindIndex(Function(s) U(s) = "WITH")
                If p > 0 AndAlso U(t(p + 1)) = "PRIMARY" Then
                    t.RemoveRange(p, 2)
                    t.Insert(1, "UNIQUE")
                End If
            End If
            If t.Count > 0 AndAlso U(t(0)) = "SELECT" Then
                Dim depth = 0, from = -1, item = 0, start = True, agg = False
                Dim distinct = U(t(1)) = "DISTINCT"
                For k = If(distinct, 2, 1) To t.Count - 1
                    If t(k) = "(" Then depth += 1
                    If t(k) = ")" Then depth -= 1
                    If depth = 0 AndAlso U(t(k)) = "FROM" Then from = k : Exit For
                    If start AndAlso U(t(k)) = "CDATE" Then Dates.Add(item)
                    If {"COUNT", "SUM", "AVG", "MIN", "MAX", "STDEV"}.Contains(U(t(k))) Then agg = True
                    start = depth = 0 AndAlso t(k) = ","
                    If start Then item += 1
                Next
                If distinct AndAlso Not t.Any(Function(s) U(s) = "ORDER") Then t.AddRange({"ORDER", "BY", "1"})
                If Not distinct AndAlso Not agg AndAlso from > 0 AndAlso from + 1 < t.Count AndAlso
                   (from + 2 = t.Count OrElse {"WHERE", "ORDER"}.Contains(U(t(from + 2)))) Then
                    Table = t(from + 1)
                    Sel = "SELECT rowid AS __rid__, " & String.Join(" ", t.GetRange(1, from - 1)) & " FROM " & Table
                    t.InsertRange(1, {"rowid", "AS", "__rid__", ","})
                End If
            End If
            Text = String.Join(" ", t)
        End Sub

        Private Shared Function U(ByVal s As String) As String
            Return s.ToUpperInvariant()
        End Function
        Private Shared Function IsWord(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse AscW(c) > 127
        End Function

        Private Shared Function Tokens(ByVal s As String) As List(Of String)
            Dim r As New List(Of String), i = 0
            While i < s.Length
                Dim c = s(i), j = i + 1
                If Char.IsWhiteSpace(c) Then
                    i = j
                    Continue While
                End If
                If c = "#"c Then
                    j = s.IndexOf("#"c, j) + 1
                    r.Add(DateDays(s.Substring(i + 1, j - i - 2)))
                    i = j
                    Continue While
                End If
                If c = "["c Then
                    j = s.IndexOf("]"c, j) + 1
                    r.Add(Q(s.Substring(i + 1, j - i - 2)))
                    i = j
                    Continue While
                End If
                If c = "'"c Then
                    Do
                        j = s.IndexOf("'"c, j) + 1
                        If j < s.Length AndAlso s(j) = "'"c Then j += 1 Else Exit Do
                    Loop
                ElseIf Char.IsDigit(c) Then
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c OrElse Char.ToUpper(s(j)) = "E"c OrElse
                                                ((s(j) = "-"c OrElse s(j) = "+"c) AndAlso Char.ToUpper(s(j - 1)) = "E"c))
                        j += 1
                    End While
                ElseIf IsWord(c) Then
                    While j < s.Length AndAlso IsWord(s(j))
                        j += 1
                    End While
                ElseIf "<>!".Contains(c) AndAlso j < s.Length AndAlso "=>".Contains(s(j)) Then
                    j += 1
                End If
                r.Add(s.Substring(i, j - i))
                i = j
            End While
            Return r
        End Function

        ' #...# in the current culture as a number of days (a time alone: the fraction of a day).
        Private Shared Function DateDays(ByVal s As String) As String
            ' The literal is read in the current culture; Jet reads a #...# date literal as
            ' month/day/year whatever the locale.
            Dim d = DateTime.Parse(s, CultureInfo.CurrentCulture, DateTimeStyles.NoCurrentDateDefault)
            Dim v = If(d.Date = DateTime.MinValue.Date, d.TimeOfDay.TotalDays, d.ToOADate())
            Return v.ToString("R", CultureInfo.InvariantCulture)
        End Function

        ' The far end of the operand of ^ that begins at k, looking in direction dir: a name (a.b), a number, a
        ' signed one, a (group) or a function call.
        Private Shared Function Operand(ByVal t As List(Of String), ByVal k As Integer, ByVal dir As Integer) As Integer
            If dir > 0 AndAlso (t(k) = "-" OrElse t(k) = "+") Then k += 1
            Dim open = If(dir > 0, "(", ")"), close = If(dir > 0, ")", "(")
            If dir > 0 AndAlso k + 1 < t.Count AndAlso t(k + 1) = "(" Then k += 1
            If t(k) = open Then
                Dim depth = 0
                Do
                    If t(k) = open Then depth += 1
                    If t(k) = close Then depth -= 1
                    If depth = 0 Then Exit Do
                    k += dir
                Loop
                If dir < 0 AndAlso k > 0 AndAlso IsWord(t(k - 1)(0)) Then k -= 1
            End If
            While k + 2 * dir >= 0 AndAlso k + 2 * dir < t.Count AndAlso t(k + dir) = "." AndAlso IsWord(t(k + 2 * dir)(0))
                k += 2 * dir
            End While
            Return k
        End Function
    End Class

    ' Jet's functions that SQLite lacks.
    <SqliteFunction(Name:="INT", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetInt
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(IsDBNull(args(0)), args(0), Math.Floor(CDbl(args(0))))
        End Function
    End Class

    <SqliteFunction(Name:="CDATE", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(TypeOf args(0) Is String, CDate(args(0)).ToOADate(), args(0))
        End Function
    End Class

    <SqliteFunction(Name:="SWITCH", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Friend Class JetSwitch
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            For i = 0 To args.Length - 2 Step 2
                If Not IsDBNull(args(i)) AndAlso CDbl(args(i)) <> 0 Then Return args(i + 1)
            Next
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="JETPOW", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetPow
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) OrElse IsDBNull(args(1)) Then Return DBNull.Value
            Return Math.Pow(CDbl(args(0)), CDbl(args(1)))
        End Function
    End Class

    ' The sample standard deviation; Null for fewer than two values.
    <SqliteFunction(Name:="STDEV", Arguments:=1, FuncType:=FunctionType.Aggregate)>
    Friend Class JetStDev
        Inherits SqliteFunction
        Public Overrides Sub [Step](ByVal args() As Object, ByVal stepNumber As Integer, ByRef contextData As Object)
            If contextData Is Nothing Then contextData = New List(Of Double)
            If Not IsDBNull(args(0)) Then CType(contextData, List(Of Double)).Add(CDbl(args(0)))
        End Sub
        Public Overrides Function Final(ByVal contextData As Object) As Object
            Dim l = CType(contextData, List(Of Double))
            If l Is Nothing OrElse l.Count < 2 Then Return DBNull.Value
            Dim m = l.Average()
            Return Math.Sqrt(l.Sum(Function(x) (x - m) * (x - m)) / (l.Count - 1))
        End Function
    End Class
End Namespace
