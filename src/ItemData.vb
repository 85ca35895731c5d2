''' <summary>
''' コンボボックスの項目。表示する名称と、その番号を持つ。
''' </summary>
Public Class ItemData

    Private _Text As String
    Private _Number As Integer

    ''' <summary>
    ''' Both values are fixed here, and the class offers no member that changes them later.
    ''' </summary>
    Public Sub New(ByVal Text As String, ByVal Number As Integer)
        _Text = Text
        _Number = Number
    End Sub

    ''' <summary>コンボボックスはこの名称を表示し、Textとして返す。</summary>
    Public Overrides Function ToString() As String
        Return _Text
    End Function

End Class
