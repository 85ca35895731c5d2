''' <summary>
''' Tags a check box with a category from check_types and two integer values, and recolors its text
''' while it has focus: entering paints it with SelectColor and leaving restores DefaultColor.
''' </summary>
Public Class DataCheckBox
    ''' <summary>
    ''' Values run from -1 for normal up to 4; this class only stores the category and never reads
    ''' it itself.
    ''' </summary>
    Public Enum check_types
        normal = -1
        line = 0
        station = 1
        madori = 2
        tokusen = 3
        tokusyoku = 4
    End Enum

    Private _check_type As check_types
    ''' <summary>
    ''' Both numbers start at -1 until a caller sets them.
    ''' </summary>
    Private _Number As Integer = -1
    Private _Number2 As Integer = -1
    Private _DefaultColor As System.Drawing.Color = System.Drawing.SystemColors.ControlText
    Private _SelectColor As System.Drawing.Color = System.Drawing.Color.DarkMagenta


    Public Property check_type() As check_types
        Get
            Return _check_type
        End Get
        Set(ByVal value As check_types)
            _check_type = value
        End Set
    End Property
    Public Property Number() As Integer
        Get
            Return _Number
        End Get
        Set(ByVal value As Integer)
            _Number = value
        End Set
    End Property
    Public Property Number2() As Integer
        Get
            Return _Number2
        End Get
        Set(ByVal value As Integer)
            _Number2 = value
        End Set
    End Property
    Public Property DefaultColor() As System.Drawing.Color
        Get
            Return _DefaultColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _DefaultColor = value
        End Set
    End Property
    Public Property SelectColor() As System.Drawing.Color
        Get
            Return _SelectColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _SelectColor = value
        End Set
    End Property


    ''' <summary>
    ''' The colors are read when the event fires, so a change to SelectColor or DefaultColor takes
    ''' effect at the next focus change; the sender is cast to Control, so whichever control raised
    ''' the event is recolored.
    ''' </summary>
    Private Sub CheckBox_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox.Enter
        Dim ctrl As Control = CType(sender, Control)
        ctrl.ForeColor = _SelectColor
    End Sub

    Private Sub CheckBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox.Leave
        Dim ctrl As Control = CType(sender, Control)
        ctrl.ForeColor = _DefaultColor
    End Sub

End Class
