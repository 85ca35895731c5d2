' Keeps a text log file in the program folder, encoded as Shift-JIS. The constructor creates or
' resets the file and loads its whole contents into LogText. WriteLog then puts each new entry at
' the top and rewrites the file from LogText, while WriteResult appends a line to the end without
' touching LogText. Files are opened and closed within each call, so no handle stays open between
' calls.
Imports System.IO
Imports System

Public Class clsLog
    Implements IDisposable

    ' The log's folder is the program's own, since the constructor reads the file before gPath
    ' can be set.
    Private _gPath As String = Application.StartupPath
    ''' <summary>
    ''' Each file operation rebuilds the path from _gPath, a backslash and LogFile, so a new value
    ''' applies only to later calls; LogText stays what was read from the original folder.
    ''' </summary>
    Public Property gPath() As String
        Get
            Return _gPath
        End Get
        Set(ByVal value As String)
            _gPath = value
        End Set
    End Property


    Private LogFile As String
    ''' <summary>
    ''' LogText holds the file contents with the newest entry first, and WriteLog rewrites the file
    ''' from it.
    ''' </summary>
    Public LogText As String

    ' ログファイル名を取得します。
    Public Sub New(ByVal FileName As String, Optional ByVal Delete As Boolean = False)
        ' Any exception is swallowed, so construction never throws; if the read fails, LogText
        ' keeps its earlier value, which is Nothing for a new instance.
        Try
            ' メンバー変数にセット
            LogFile = FileName

            ' ログファイルがなければ作成する
            If LogFileExists() = False Then
                LogFileCreate()
            Else
                ' With Delete set to True, an existing file is removed and recreated empty, so the
                ' log starts over.
                If Delete Then
                    LogFileDelete()     'ファイル削除
                    LogFileCreate()     'ファイル作成
                End If
            End If

            '既存のログファイルを読み込む
            LogFileRead()

        Catch ex As Exception

        End Try
    End Sub

    ' ログを書き込む
    Public Sub WriteLog(ByVal strLog As String)
        Dim LogArray() As String
        Dim stwk As String
        Dim i As Integer

        '※直近1000件を超えたら古い方から行を削除
        LogArray = LogText.Split(New String() {vbCrLf}, StringSplitOptions.None)
        ' Keeps at most 1000 lines: when the split gives 1000 or more pieces, the new entry is
        ' followed by pieces 0 to 998, and the rest, which are the oldest, are dropped.
        If LogArray.Length >= 1000 Then
            stwk = strLog + vbCrLf
            For i = 0 To 998
                stwk += LogArray(i) + vbCrLf
            Next
        Else
            stwk = strLog + vbCrLf + LogText
        End If
        '追記
        stwk = Now() + " " + stwk
        'ファイル書き込み
        LogFileWrite(stwk)
        '最新に再セット
        LogText = stwk
    End Sub


    ' ログファイルの有無を確認します。
    Private Function LogFileExists() As Boolean
        Return File.Exists(_gPath + "\" + LogFile)
    End Function

    ' ログファイルを新規作成します。
    Private Function LogFileCreate() As Boolean
        Dim retval As Boolean = True
        Try
            Dim stw As FileStream = File.Create(_gPath + "\" + LogFile)
            If Not stw Is Nothing Then
                stw.Close()
                stw.Dispose()
            End If
        Catch ex As Exception
            retval = False
        End Try
        Return retval
    End Function

    Private Function LogFileRead() As Boolean
        Try
            Using Reader As New StreamReader(_gPath + "\" + LogFile, System.Text.Encoding.GetEncoding("shift_jis"))

                Try
                    LogText = Reader.ReadToEnd()
                Catch ex As Exception
                    Return False
                Finally
                    If Not Reader Is Nothing Then
                        Reader.Close()
                        Reader.Dispose()
                    End If
                End Try
                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function LogFileWrite(ByVal strWrite As String) As Boolean
        Dim retval As Boolean = True
        Try
            ' Passing False for append means the file is overwritten with the full text each time.
            Using Writer As New StreamWriter(_gPath + "\" + LogFile, False, System.Text.Encoding.GetEncoding("shift_jis"))

                Try
                    Writer.Write(strWrite)
                Catch ex As Exception
                    retval = False
                Finally
                    If Not Writer Is Nothing Then
                        Writer.Close()
                        Writer.Dispose()
                    End If
                End Try

            End Using
        Catch ex As Exception
            retval = False
        End Try

        Return retval
    End Function

    Public Function WriteResult(ByVal strWrite As String, Optional ByVal ClockingOn As Boolean = True) As Boolean
        Dim retval As Boolean = True

        Try

            ' Appends instead of rewriting; since LogText is not updated, a later WriteLog on the
            ' same instance rewrites the file without these lines.
            Using Writer As New StreamWriter(_gPath + "\" + LogFile, True, System.Text.Encoding.GetEncoding("shift_jis"))
                Try
                    If ClockingOn Then
                        Writer.Write(Now() + " " + strWrite + vbCrLf)
                    Else
                        Writer.Write(strWrite + vbCrLf)
                    End If
                Catch ex As Exception
                    retval = False
                Finally
                    If Not Writer Is Nothing Then
                        Writer.Close()
                        Writer.Dispose()
                    End If
                End Try
            End Using
        Catch ex As Exception
            retval = False
        End Try
        Return retval

    End Function

    Private Sub LogFileDelete()
        Try
            File.Delete(_gPath + "\" + LogFile)
        Catch ex As Exception
            ' A failed delete is reported in a message box, and construction continues by creating
            ' the file again, which truncates it if it still exists.
            MessageBox.Show("ログ", "ログ", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private disposedValue As Boolean = False        ' 重複する呼び出しを検出するには

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' No handles are held between calls, so disposing only records that Dispose ran.
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Visual Basic によるこのコードは、破棄可能なパターンを正しく実装する
    ' ために追加されました。
    Public Sub Dispose() Implements IDisposable.Dispose
        ' このコードを変更しないでください。クリーンアップ コードを上の Dispose(ByVal disposing As Boolean) に記述します。
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
