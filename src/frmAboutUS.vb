''' <summary>
''' The About box of the Help menu: product name, version and what it does, closed by OK.
''' </summary>
Public Class frmAboutUS

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.lblVersion.Text &= " " & Application.ProductVersion

    End Sub

End Class
