''' <summary>
''' Edits one set name: the caller sets SetID and SetName, shows the dialog modally, and on OK reads
''' SetName back as the new name. The text box starts with SetName; only a nonempty changed name
''' closes with OK. SetID is carried for the caller and never used here.
''' </summary>
Public Class frmNameUpdate

    ' ***********************************************************
    ' ***  変数定義
    ' ***********************************************************
    Private _SetID As Integer = -1
    Private _SetName As String = ""

    ' ***********************************************************
    ' ***  プロパティ定義
    ' ***********************************************************
    Public Property SetID() As Integer
        Get
            Return _SetID
        End Get
        Set(ByVal value As Integer)
            _SetID = value
        End Set
    End Property

    Public Property SetName() As String
        Get
            Return _SetName
        End Get
        Set(ByVal value As String)
            _SetName = value
        End Set
    End Property

    ' ***********************************************************
    ' ***  画面オープン時
    ' ***********************************************************
    Private Sub frmNameUpdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ***  表示情報設定
        txtSetName.Text = _SetName
    End Sub

    ' ***********************************************************
    ' ***  ＯＫボタン押下時
    ' ***********************************************************
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' ***  チェック
        If txtSetName.Text = "" Then
            ' An empty name keeps the dialog open with nothing changed.
            Exit Sub
        End If

        ' Unchanged text closes as Cancel, so the caller skips the database update.
        If txtSetName.Text <> _SetName Then
            ' ***  内容が変更された場合のみ
            ' ***  画面を閉じる
            Me.DialogResult = Windows.Forms.DialogResult.OK
            ' SetName changes only on this path, so after Cancel the caller still sees the name it
            ' passed in.
            _SetName = txtSetName.Text
        Else
            ' ***  未変更は、キャンセル扱い
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    ' ***********************************************************
    ' ***  取消ボタン押下時
    ' ***********************************************************
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' ***  キャンセル扱いとし、
        ' ***  画面を閉じる
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
