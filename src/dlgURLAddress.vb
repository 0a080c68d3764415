''' <summary>
''' After OK, the caller reads the entered address from the public txtURL.
''' </summary>
Public Class dlgURLAddress
    Public sub new()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End sub

End Class
