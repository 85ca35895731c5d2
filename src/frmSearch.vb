' Designer-side half of a Windows Forms search screen that declares the condition inputs (text
' boxes, two school combo boxes, two flow layout panels), the search, clear, add, update and
' restore buttons, and labels named for success and failure. It also holds the form's private
' state: whether a search is running, why a search thread was stopped, the launch mode, window
' size and position, saved form and grid state, and the selected saved condition set. The
' constructor builds every control, and Dispose releases the component container before the base
' form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first, because every WithEvents control field stays Nothing
    ''' until it is assigned there.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing when the form has no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handler methods attach through Handles clauses once
    ''' InitializeComponent assigns each control.
    ''' </summary>
    Friend WithEvents txtConstYears As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel24 As System.Windows.Forms.Panel
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents cmbESchool As System.Windows.Forms.ComboBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel20 As System.Windows.Forms.Panel
    Friend WithEvents cmbJSchool As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel21 As System.Windows.Forms.Panel
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents txtWebComment As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents flpTokusyoku As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents flpTokusen As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents lblFailed As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents lblSuccess As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnUpd As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents Panel31 As System.Windows.Forms.Panel
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents txtPointT As System.Windows.Forms.TextBox
    Friend WithEvents txtPointF As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label

    ''' <summary>
    ''' メッセージ送信用のAPI（再描画防止用）
    ''' </summary>
    ''' <param name="hWnd">再描画が起こらないウインドウのハンドル</param>
    ''' <param name="wMsg">メッセージ（再描画が起こらないメッセージを設定）</param>
    ''' <param name="wParam">ON/OFF切替（ON:0 OFF:0以外）</param>
    ''' <param name="lParam">NULL</param>
    ''' <returns>正常終了の場合、ゼロ以外を返す</returns>
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>検索画面の起動モード</summary>
    Public Enum SearchModes
        Normal
        HP
    End Enum

    ''' <summary>検索スレッド停止の理由</summary>
    Private Enum CancelTypes
        None
        ReTry
        FromClose
    End Enum

    ''' <summary>検索完了時に画面スレッドで結果を表示する</summary>
    Private Delegate Sub SearchCompleteDelegate(ByVal Dt As DataTable)

    ''' <summary>クローズイベント</summary>
    Public Const WM_CLOSE As Integer = &H10

    ''' <summary>再描画防止用ウインドウメッセージ</summary>
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>検索中かどうか</summary>
    Private Searching As Boolean = False

    Private _gPath As String = ""

    ''' <summary>
    ''' With no initializer this starts as Normal, the first enum member with value 0, until it is
    ''' set.
    ''' </summary>
    Private _SearchMode As SearchModes

    Private _LoadSyubetu As Integer = 0

    Private _LastSQL As String = ""

    ''' <summary>
    ''' Created along with the form and declared WithEvents, so its events can be handled on the
    ''' form.
    ''' </summary>
    Private WithEvents cConditions As New clsConditions


    ''' <summary>フォーム読み込み中の目印</summary>
    Private Loading As Boolean = True
    ''' <summary>フォームが縦長か横長か</summary>
    Private SplitOrientation As Boolean = True
    ''' <summary>ウィンドウの高さ</summary>
    Private WindowHeight As Integer = 0
    ''' <summary>ウィンドウの横幅</summary>
    Private WindowWidth As Integer = 0
    ''' <summary>ウィンドウの座標</summary>
    Private WindowPosH As Integer = 0
    ''' <summary>ウィンドウの座標</summary>
    Private WindowPosW As Integer = 0

    ''' <summary>キャンセルの種類</summary>
    Private CancelType As CancelTypes = CancelTypes.None

    ''' <summary>
    ''' Both DataSets are created empty with the form, and each is paired with a string constant of
    ''' the same stem.
    ''' </summary>
    Private DsSearchFormState As New DataSet
    Private Const SearchFormState As String = "SearchFormState"
    Private DsGridState As New DataSet
    Private Const GridState As String = "GridState"

    ''' <summary>
    ''' 保存した検索条件セットのインデックス
    ''' </summary>
    Private SetID As Integer = -1

    ''' <summary>
    ''' 駅のチェックから沿線のチェックを変えている最中か
    ''' </summary>
    Private FromChild As Boolean = False

End Class
