''' <summary>
''' 物件の検索条件。frmSearch が画面の入力から Conditions を組み立て、Search が物件を検索して
''' SearchComplete で結果を返す。条件は検索条件セット（SearchSet と SearchConditions）として保存し、
''' 読み戻せる。
''' </summary>
Public Class clsConditions

    ''' <summary>条件の種類。SearchConditions の CondType 列にこの番号で保存する。</summary>
    Public Enum CondType
        ''' <summary>
        ''' Members take the values 0 to 10 in declaration order. SaveSet stores that number and
        ''' Restore casts it back, so reordering members changes how saved sets are read.
        ''' </summary>
        TextType        ' 文字列が一致する
        BunruiType      ' "1010" のようなフラグの "1" の分類のどれかに当たる
        LikeType        ' 文字列を含む
        LessThanYears   ' 今日からその年数以内
        LessThanDays    ' 今日からその日数以内
        IntegerType     ' 数値が一致する
        BooleanType     ' 真偽が一致する
        RangeType       ' From以上、To以下（と、あれば文字列の一致）
        LineType        ' 沿線と駅の組のどれか
        ListType        ' 一覧のどれか
        MaskType        ' フラグ文字列がマスクに合う（"_" は任意、"1" は立っている）
    End Enum

    ''' <summary>検索条件の一つ。</summary>
    Public Class Condition
        ''' <summary>
        ''' Only FieldName and FieldName2 reach the SQL, where they are written into its text as
        ''' column names. The local names are only saved and restored with the condition.
        ''' </summary>
        Public LocalName As String
        Public FieldName As String
        Public LocalName2 As String = ""
        Public FieldName2 As String = ""
        Public Type As CondType
        Public iValue As Integer
        Public sValue As String = ""
        Public bValue As Boolean
        Public FromValue As String = ""
        Public ToValue As String = ""
        ''' <summary>
        ''' The list fields stay Nothing unless the matching constructor or Restore sets them.
        ''' AddWhere and SaveSet read them for ListType, LineType and MaskType conditions.
        ''' </summary>
        Public Lines As List(Of Integer)
        Public Stations As List(Of Integer)
        Public Madori As List(Of String)
        Public IDs As List(Of Integer)

        ''' <summary>
        ''' Sets only the name, column and type. The value fields keep their defaults until another
        ''' constructor or Restore fills them.
        ''' </summary>
        Friend Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal Type As CondType)
            Me.LocalName = LocalName
            Me.FieldName = FieldName
            Me.Type = Type
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal iValue As Integer)
            Me.New(LocalName, FieldName, CondType.IntegerType)
            Me.iValue = iValue
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal iValue As Integer, ByVal Type As CondType)
            Me.New(LocalName, FieldName, Type)
            Me.iValue = iValue
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal sValue As String)
            Me.New(LocalName, FieldName, sValue, CondType.TextType)
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal sValue As String, ByVal Type As CondType)
            Me.New(LocalName, FieldName, Type)
            Me.sValue = sValue
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal bValue As Boolean)
            Me.New(LocalName, FieldName, CondType.BooleanType)
            Me.bValue = bValue
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal FromValue As String, ByVal ToValue As String)
            Me.New(LocalName, FieldName, CondType.RangeType)
            Me.FromValue = FromValue
            Me.ToValue = ToValue
        End Sub

        ''' <summary>FieldName が sValue に一致し、FieldName2 が範囲に入る。</summary>
        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal LocalName2 As String, ByVal FieldName2 As String, ByVal sValue As String, ByVal FromValue As String, ByVal ToValue As String)
            ' Chaining to the range constructor makes this a RangeType condition whose range is
            ' taken over FieldName2.
            Me.New(LocalName, FieldName, FromValue, ToValue)
            Me.LocalName2 = LocalName2
            Me.FieldName2 = FieldName2
            Me.sValue = sValue
        End Sub

        ''' <summary>Lines(i) と Stations(i) が組。駅が -1 なら沿線全体。</summary>
        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal LocalName2 As String, ByVal FieldName2 As String, ByVal Lines As List(Of Integer), ByVal Stations As List(Of Integer))
            Me.New(LocalName, FieldName, CondType.LineType)
            Me.LocalName2 = LocalName2
            Me.FieldName2 = FieldName2
            Me.Lines = Lines
            Me.Stations = Stations
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal Madori As List(Of String))
            Me.New(LocalName, FieldName, CondType.ListType)
            Me.Madori = Madori
        End Sub

        Public Sub New(ByVal LocalName As String, ByVal FieldName As String, ByVal IDs As List(Of Integer), ByVal Mask As String)
            ' The mask goes to sValue as the LIKE pattern that AddWhere uses, and IDs is saved
            ' alongside it.
            Me.New(LocalName, FieldName, Mask, CondType.MaskType)
            Me.IDs = IDs
        End Sub
    End Class

    Public Event SearchComplete(ByVal Dt As DataTable)

    ''' <summary>
    ''' The auto-property's backing field _gPath is what SaveSet and Query pass to clsDB.OpenDB.
    ''' </summary>
    Public Property gPath As String = ""
    Public Property Conditions As New List(Of Condition)

    ''' <summary>
    ''' Holds the statement with its ? placeholders. The parameter values are not included.
    ''' </summary>
    Private _LastSQL As String = ""
    Public ReadOnly Property LastSQL() As String
        Get
            Return _LastSQL
        End Get
    End Property

    Public Sub CondClear()
        Conditions.Clear()
    End Sub

    '------------------------------------------------------
    ' 検索
    '------------------------------------------------------
    Public Sub Search()
        Dim Where As New List(Of String)
        Dim Values As New List(Of Object)
        For Each c As Condition In Conditions
            AddWhere(c, Where, Values)
        Next
        ' Conditions are joined with AND and the rows are ordered by bukken_no, so no conditions
        ' returns every row. For example, TextType on f plus LessThanDays on g gives WHERE f = ?
        ' AND g >= ?.
        Dim Sql As String = "SELECT * FROM bukken"
        If Where.Count > 0 Then Sql &= " WHERE " & String.Join(" AND ", Where)
        Sql &= " ORDER BY bukken_no"
        ' LastSQL is stored before the query runs, so it holds the statement even when Query
        ' throws.
        _LastSQL = Sql

        ' AddWhere appends each value right after its ?, so the array order is the position order
        ' that OleDb binds by.
        RaiseEvent SearchComplete(Query(Sql, Values.ToArray))
    End Sub

    ''' <summary>条件一つ分の WHERE 句を足す。何も指定のない条件は何も足さない。</summary>
    Private Shared Sub AddWhere(ByVal c As Condition, ByVal Where As List(Of String), ByVal Values As List(Of Object))
        Dim Parts As New List(Of String)
        Select Case c.Type
            Case CondType.TextType
                Where.Add(c.FieldName & " = ?") : Values.Add(c.sValue)
            Case CondType.LikeType
                Where.Add(c.FieldName & " LIKE ?") : Values.Add("%" & c.sValue & "%")
            Case CondType.MaskType
                Where.Add(c.FieldName & " LIKE ?") : Values.Add(c.sValue)
            Case CondType.IntegerType
                Where.Add(c.FieldName & " = ?") : Values.Add(c.iValue)
            Case CondType.BooleanType
                Where.Add(c.FieldName & " = ?") : Values.Add(c.bValue)
            Case CondType.LessThanYears
                ' Today has no time part, so an iValue of 2 keeps rows whose value falls on or
                ' after the same day two years back.
                Where.Add(c.FieldName & " >= ?") : Values.Add(Today.AddYears(-c.iValue))
            Case CondType.LessThanDays
                Where.Add(c.FieldName & " >= ?") : Values.Add(Today.AddDays(-c.iValue))
            Case CondType.BunruiType
                ' Each "1" at position i adds FieldName = i + 1. For example, "1010" gives (f = ?
                ' OR f = ?) with values 1 and 3, and a string with no "1" adds nothing.
                For i As Integer = 0 To c.sValue.Length - 1
                    If c.sValue.Chars(i) = "1"c Then Parts.Add(c.FieldName & " = ?") : Values.Add(i + 1)
                Next
            Case CondType.ListType
                For Each s As String In c.Madori
                    Parts.Add(c.FieldName & " = ?") : Values.Add(s)
                Next
            Case CondType.LineType
                For i As Integer = 0 To c.Lines.Count - 1
                    ' Stations needs an entry for each index of Lines. Lines {5, 7} with Stations
                    ' {-1, 12} give (f = ? OR (f = ? AND f2 = ?)) with values 5, 7 and 12.
                    If c.Stations(i) = -1 Then
                        Parts.Add(c.FieldName & " = ?") : Values.Add(c.Lines(i))
                    Else
                        Parts.Add("(" & c.FieldName & " = ? AND " & c.FieldName2 & " = ?)") : Values.Add(c.Lines(i)) : Values.Add(c.Stations(i))
                    End If
                Next
            Case CondType.RangeType
                Dim Field As String = c.FieldName
                ' With FieldName2 set, a non-empty sValue must equal FieldName and the range
                ' applies to FieldName2. Otherwise the range applies to FieldName and sValue is
                ' ignored.
                If c.FieldName2 <> "" Then
                    If c.sValue <> "" Then Where.Add(c.FieldName & " = ?") : Values.Add(c.sValue)
                    Field = c.FieldName2
                End If
                ' These bounds join the outer AND list, not Parts. A bound that is not numeric
                ' makes CDbl throw.
                If c.FromValue <> "" Then Where.Add(Field & " >= ?") : Values.Add(CDbl(c.FromValue))
                If c.ToValue <> "" Then Where.Add(Field & " <= ?") : Values.Add(CDbl(c.ToValue))
        End Select
        ' The parentheses keep the OR group from binding with the AND that Search joins.
        If Parts.Count > 0 Then Where.Add("(" & String.Join(" OR ", Parts) & ")")
    End Sub

    '------------------------------------------------------
    ' 検索条件セットの保存と復元
    '------------------------------------------------------
    ''' <summary>今の条件を新しいセットとして保存し、そのSetIDを返す。失敗したら -1。</summary>
    Public Function CondSave(ByVal Syubetu As Integer, ByVal SetName As String) As Integer
        Return SaveSet(-1, Syubetu, SetName)
    End Function

    ''' <summary>そのセットの条件と種別を今の条件で置き換え、SetIDを返す。失敗したら -1。</summary>
    Public Function CondUpdate(ByVal SetID As Integer, ByVal Syubetu As Integer) As Integer
        ' The empty name is never written, because the update branch of SaveSet changes only
        ' Syubetu.
        Return SaveSet(SetID, Syubetu, "")
    End Function

    ''' <summary>SetID が -1 なら新しいセットを作り、そうでなければそのセットを置き換える。</summary>
    Private Function SaveSet(ByVal SetID As Integer, ByVal Syubetu As Integer, ByVal SetName As String) As Integer
        Dim Cn As OleDb.OleDbConnection = clsDB.OpenDB(_gPath)
        If Cn Is Nothing Then Return -1
        ' Every statement below runs in this one transaction, so a failure at any step rolls back
        ' the whole save.
        Dim Trn As OleDb.OleDbTransaction = Cn.BeginTransaction()
        Try
            If SetID = -1 Then
                ' frmCondSet のコピーと同じく、最大のSetIDに1を足す（空なら0）。
                Dim Dt As DataTable = clsDB.GetDataFromSql(Cn, "SELECT MAX(SetID) AS MAX_ID FROM SearchSet", Trn)
                ' MAX over an empty table yields DBNull, whose text is empty, so the first set
                ' gets 0. A maximum of 4 gives 5.
                SetID = If(Dt.Rows(0)(0).ToString = "", 0, CInt(Dt.Rows(0)(0)) + 1)
                ' The values are positional and must follow SearchSet's column order. The last
                ' column receives SetID as well.
                Execute(Cn, Trn, "INSERT INTO SearchSet VALUES (?, ?, ?, ?, ?, ?)", SetID, Syubetu, SetName, "", False, SetID)
            ElseIf Execute(Cn, Trn, "UPDATE SearchSet SET Syubetu = ? WHERE SetID = ?", Syubetu, SetID) = 0 Then
                Throw New InvalidOperationException("SetID " & SetID & " はありません。")
            End If
            ' Old rows are deleted and all current conditions are reinserted, so an empty
            ' Conditions list leaves the set empty.
            Execute(Cn, Trn, "DELETE FROM SearchConditions WHERE SetID = ?", SetID)
            For i As Integer = 0 To Conditions.Count - 1
                With Conditions(i)
                    ' Each condition is flattened into three text columns. Types not listed below
                    ' keep sValue, FromValue and ToValue as they are.
                    Dim s As String = .sValue
                    Dim f As String = .FromValue
                    Dim t As String = .ToValue
                    Select Case .Type
                        Case CondType.IntegerType, CondType.LessThanYears, CondType.LessThanDays
                            s = .iValue.ToString
                        Case CondType.BooleanType
                            s = .bValue.ToString
                        Case CondType.ListType
                            ' Entries are joined with commas and split on commas by Restore, so an
                            ' entry that contains a comma comes back as several.
                            s = String.Join(",", .Madori)
                        Case CondType.MaskType
                            f = String.Join(",", .IDs)
                        Case CondType.LineType
                            f = String.Join(",", .Lines)
                            t = String.Join(",", .Stations)
                    End Select
                    ' CondID is the list index i, which Restore sorts by. The ten values are
                    ' positional and follow SearchConditions' column order.
                    Execute(Cn, Trn, "INSERT INTO SearchConditions VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", SetID, i, CInt(.Type), .LocalName, .FieldName, .LocalName2, .FieldName2, s, f, t)
                End With
            Next
            Trn.Commit()
            Return SetID
        Catch ex As Exception
            Trn.Rollback()
            Return -1
        Finally
            clsDB.CloseDB(Cn)
        End Try
    End Function

    ''' <summary>そのセットの条件を、保存した順に Conditions へ読み戻す。</summary>
    Public Sub Restore(ByVal SetID As Integer)
        ' Conditions is replaced before the query runs, so if Query throws, the previous
        ' conditions are already gone and the list is empty.
        Conditions = New List(Of Condition)
        For Each row As DataRow In Query("SELECT * FROM SearchConditions WHERE SetID = ? ORDER BY CondID", SetID).Rows
            Dim c As New Condition(row("LocalName").ToString, row("FieldName").ToString, CType(CInt(row("CondType")), CondType))
            c.LocalName2 = row("LocalName2").ToString
            c.FieldName2 = row("FieldName2").ToString
            c.sValue = row("sValue").ToString
            c.FromValue = row("FromValue").ToString
            c.ToValue = row("ToValue").ToString
            Select Case c.Type
                Case CondType.IntegerType, CondType.LessThanYears, CondType.LessThanDays
                    ' Integer kinds read their number back from sValue, and BooleanType parses the
                    ' True or False text written by SaveSet.
                    c.iValue = CInt(c.sValue)
                Case CondType.BooleanType
                    c.bValue = CBool(c.sValue)
                Case CondType.ListType
                    c.Madori = c.sValue.Split(","c).ToList
                Case CondType.MaskType
                    c.IDs = c.FromValue.Split(","c).Select(Function(x) CInt(x)).ToList
                Case CondType.LineType
                    ' Lines and Stations are split and converted with CInt, so they pair by index
                    ' again as they were saved.
                    c.Lines = c.FromValue.Split(","c).Select(Function(x) CInt(x)).ToList
                    c.Stations = c.ToValue.Split(","c).Select(Function(x) CInt(x)).ToList
            End Select
            Conditions.Add(c)
        Next
    End Sub

    ''' <summary>SELECT 一つの結果を返す。データベースを開けない、読めないときは例外になる。</summary>
    Private Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Dt As New DataTable
        Dim Cn As OleDb.OleDbConnection = clsDB.OpenDB(_gPath)
        ' Unlike SaveSet, a database that cannot be opened is an exception here, which Search and
        ' Restore pass on to their callers.
        If Cn Is Nothing Then Throw New InvalidOperationException("データベースを開けません。")
        Try
            Using Cmd As OleDb.OleDbCommand = NewCommand(Cn, Nothing, Sql, Values)
                Using Da As New OleDb.OleDbDataAdapter(Cmd)
                    Da.Fill(Dt)
                End Using
            End Using
        Finally
            clsDB.CloseDB(Cn)
        End Try
        Return Dt
    End Function

    Private Shared Function NewCommand(ByVal Cn As OleDb.OleDbConnection, ByVal Trn As OleDb.OleDbTransaction, ByVal Sql As String, ByVal ParamArray Values() As Object) As OleDb.OleDbCommand
        Dim Cmd As New OleDb.OleDbCommand(Sql, Cn, Trn)
        For Each v As Object In Values
            ' OleDb binds ? placeholders by position, so the name "?" plays no part in matching.
            ' AddWithValue takes each type from its value, such as Date for the LessThan types and
            ' Double for range bounds.
            Cmd.Parameters.AddWithValue("?", v)
        Next
        Return Cmd
    End Function

    Private Shared Function Execute(ByVal Cn As OleDb.OleDbConnection, ByVal Trn As OleDb.OleDbTransaction, ByVal Sql As String, ByVal ParamArray Values() As Object) As Integer
        Using Cmd As OleDb.OleDbCommand = NewCommand(Cn, Trn, Sql, Values)
            ' Returns the affected row count, which SaveSet uses to detect an UPDATE that matched
            ' no set.
            Return Cmd.ExecuteNonQuery()
        End Using
    End Function

End Class
