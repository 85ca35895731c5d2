''' <summary>
''' What the tests share: a database made from the shipped schema and sample rows, a UI thread for
''' the forms, and a way to answer a modal dialog as a user would.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Helpers

    Private ReadOnly Root As String = FindRoot()

    Private Function FindRoot() As String
        Dim d As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(d, "src", "schema.sql"))
            d = Path.GetDirectoryName(d.TrimEnd(Path.DirectorySeparatorChar))
        Loop
        Return d
    End Function

    ''' <summary>A new folder whose B_db holds the main database; returns it as gPath.</summary>
    Public Function MakeDb() As String
        Dim gPath As String = Path.Combine(Path.GetTempPath(), "cSearchForm-" & Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(gPath & "B_db")
        Sqlite(gPath & "B_db/B6ProDB.mdb", File.ReadAllText(Path.Combine(Root, "src", "schema.sql")) & File.ReadAllText(Path.Combine(Root, "example", "sample.sql")))
        Return gPath
    End Function

    ''' <summary>Runs SQL on a SQLite file, made if missing, beside the code under test.</summary>
    Public Sub Sqlite(ByVal File As String, ByVal Sql As String)
        Using Cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & File)
            Cn.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Cn)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>The rows of a query on gPath's main database, through clsDB.</summary>
    Public Function Rows(ByVal gPath As String, ByVal Sql As String) As DataRowCollection
        Dim Cn = clsDB.OpenDB(gPath)
        Try
            Return clsDB.GetDataFromSql(Cn, Sql).Rows
        Finally
            clsDB.CloseDB(Cn)
        End Try
    End Function

    Private ReadOnly Work As New Concurrent.BlockingCollection(Of Action)
    Private UIThread As Threading.Thread

    ''' <summary>
    ''' Runs the body on the one UI thread that every test shares, as a host's, with a message loop
    ''' context; disposes the forms that it leaves open.
    ''' </summary>
    Public Sub OnUI(ByVal Body As Action)
        If UIThread Is Nothing Then
            UIThread = New Threading.Thread(
                Sub()
                    Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                    Do
                        Work.Take()()
                    Loop
                End Sub) With {.IsBackground = True}
            UIThread.SetApartmentState(Threading.ApartmentState.STA)
            UIThread.Start()
        End If
        Dim Err As Exception = Nothing
        Dim Done As New Threading.ManualResetEvent(False)
        Work.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Err = ex
                     End Try
                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                         f.Dispose()
                     Next
                     Done.Set()
                 End Sub)
        Done.WaitOne()
        If Err IsNot Nothing Then Throw New Exception(Err.Message, Err)
    End Sub

    ''' <summary>Processes the form's messages until Done is true, or fails after ten seconds.</summary>
    Public Sub PumpUntil(ByVal Done As Func(Of Boolean))
        Dim Limit As Date = Now.AddSeconds(10)
        Do Until Done()
            If Now > Limit Then Throw New TimeoutException("waited too long")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Function Ctl(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True)(0), T)
    End Function

    ''' <summary>
    ''' While Action runs, answers each modal form that opens (a message box, the name dialog, the
    ''' condition list) with the next of Answers, which gets that form and does what a user would.
    ''' Fails unless every answer found its form; a form beyond them is closed, and fails too.
    ''' </summary>
    Public Sub Answering(ByVal Action As Action, ByVal ParamArray Answers() As Action(Of Form))
        Dim Known As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim n As Integer = 0
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick,
            Sub()
                Dim Open As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not Known.Contains(f) AndAlso f.Visible AndAlso f.Modal)
                If Open Is Nothing Then Return
                Known.Add(Open)
                n += 1
                If n > Answers.Length Then Open.Close() Else Answers(n - 1)(Open)
            End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Dispose()
        End Try
        Assert.Equal(Answers.Length, n)
    End Sub

    ''' <summary>Presses the button whose text is Text on a form, as a click would.</summary>
    Public Sub Press(ByVal f As Form, ByVal Text As String)
        Dim b As Button = f.Controls.Cast(Of Control).SelectMany(AddressOf All).OfType(Of Button).First(Function(x) x.Text = Text)
        b.PerformClick()
    End Sub

    Private Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return {c}.Concat(c.Controls.Cast(Of Control).SelectMany(AddressOf All))
    End Function

    ''' <summary>Raises a protected On... event method of a control, as the toolkit would.</summary>
    Public Sub Raise(ByVal c As Object, ByVal Method As String, ByVal e As EventArgs)
        c.GetType.GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType}, Nothing).Invoke(c, {e})
    End Sub

End Module
