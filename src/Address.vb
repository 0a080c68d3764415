''' <summary>
''' One found address of a profile. The constructor takes the grid columns that SaveFilePart2 reads
''' (0, 4, 1, 5, 3 and 7 of EmailAddressTable) in the order of its parameters.
''' </summary>
Public Class Address

    Public Property EmailAddress As String = ""
    Public Property URLSourceForMailingList As String = ""
    Public Property URLSourcePageTitle As String = ""
    Public Property URLSourceGroupClassification As String = ""
    Public Property URLSourceDateAdd As String = ""
    Public Property URLSourcePhone As String = ""

    ''' <summary>Needed by XmlSerializer.</summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal email As String, ByVal source As String, ByVal pageTitle As String, ByVal group As String, ByVal dateAdded As String, ByVal phone As String)
        EmailAddress = email
        URLSourceForMailingList = source
        URLSourcePageTitle = pageTitle
        URLSourceGroupClassification = group
        URLSourceDateAdd = dateAdded
        URLSourcePhone = phone
    End Sub

End Class
