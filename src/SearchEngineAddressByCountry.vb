''' <summary>
''' The address of a search engine in each country of comboBoxEditCountryListForGoogle, in the order
''' of its items. The address ends with "/" so that "search?q=" can follow it.
''' </summary>
Public Class SearchEngineAddressByCountry

    ''' <summary>Google domain of each country item: 0 default and 1 United States are google.com.</summary>
    Private Shared ReadOnly GoogleDomains As String() = {
        "com", "com", "com.ar", "com.au", "at", "be", "com.br", "ca", "cl", "cn", "dk", "fi", "fr", "de", "gr", "com.hk",
        "hu", "co.in", "ie", "it", "co.jp", "com.mx", "nl", "co.nz", "no", "pl", "pt", "ru", "co.za", "es", "se", "ch",
        "com.tr", "co.uk"}

    ''' <summary>
    ''' Returns for example "http://www.google.fr/" for France. An index outside the list gives the
    ''' default google.com address; an engine other than Google gives an empty string.
    ''' </summary>
    Public Function GetSearchEngineURL(ByVal countryIndex As Integer, ByVal searchEngine As EnumSearchEngine) As String
        If searchEngine <> EnumSearchEngine.Google Then Return ""
        If countryIndex < 0 OrElse countryIndex >= GoogleDomains.Length Then countryIndex = 0
        Return "http://www.google." & GoogleDomains(countryIndex) & "/"
    End Function

End Class
