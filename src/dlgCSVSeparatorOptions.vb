Public Class dlgCSVSeparatorOptions

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Returns the combo's selected index: 0 to 2 for its three items, or -1 when nothing is
    ''' selected.
    ''' </summary>
    Public ReadOnly Property spliter() As Integer
        Get
            Return Me.comboBoxEdit1.SelectedIndex
        End Get
    End Property

End Class
