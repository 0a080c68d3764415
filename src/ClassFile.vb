''' <summary>
''' A profile: the search fields of frmMain and the found addresses. SaveFilePart2 fills it and
''' writes it as XML; LoadProfile reads it back into the fields and the grid.
''' </summary>
Public Class ClassFile

    Public Property KeuwordList As String = ""
    Public Property maxLinks As Integer
    Public Property SearchWithKeyWordList As Boolean
    Public Property SelectedSearchEngine As Integer
    Public Property SearchEngineKeyword As String = ""
    Public Property WithExactPhrase As String = ""
    Public Property WithoutKeyword As String = ""
    Public Property ContainOneOfKeyword As String = ""
    Public Property FollowFoundURLsSearchEngine As Boolean
    Public Property GetPhoneNumber As Boolean

    Public Property StartURL As String = ""
    Public Property StartURLMaxLinkToGet As Integer
    Public Property StartURLOption As Integer
    Public Property URLListFilter As String = ""
    Public Property FollowFoundURLsStartURL As Boolean
    Public Property GetPhoneNumberSpecificWebPage As Boolean

    Public Property NumberedURLFirstPage As String = ""
    Public Property NumberedURLLeadingZeros As Integer
    Public Property NumberedURLStepPages As String = ""
    Public Property NumberedURLTotalPages As String = ""
    Public Property URLType As Integer

    Private addressList As New List(Of Address)

    ''' <summary>The found addresses, one per grid row; never Nothing.</summary>
    Public Property Addresses() As Address()
        Get
            Return addressList.ToArray()
        End Get
        Set(ByVal value As Address())
            addressList = New List(Of Address)(value)
        End Set
    End Property

    Public Sub AddAddress(ByVal contact As Address)
        addressList.Add(contact)
    End Sub

End Class
