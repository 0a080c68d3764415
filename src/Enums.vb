''' <summary>The kind of job a page source comes from, handed to exractmails.</summary>
Public Enum ENUMSEARCHTYPE
    SearchEngine = 0
    SpecificWebPage = 1
    URLList = 2
    NumberedURL = 3
    ExtractFromFiles = 4
End Enum

''' <summary>The search engines, in the order of SearchEngineList.</summary>
Public Enum EnumSearchEngine
    Google = 0
    Yahoo = 1
    Bing = 2
    Altavista = 3
    Ask = 4
    Baidu = 5
    Dmoz = 6
End Enum

Public Enum EnumSavingFormats
    CSV = 0
    HTML = 1
    PDF = 2
    RTF = 3
    XML = 4
    XLS = 5
    TXT = 6
End Enum

Public Enum EnumSavingOption
    AllAddresses = 0
    SelectedAddress = 1
    CheckedAddresses = 2
End Enum

''' <summary>The licensed edition; without a licence the program is the trial (demo) edition.</summary>
Public Enum EnumAppEdition
    DEMO_EDITION = 0
    STANDARD_EDITION = 1
    PROFESSIONAL_EDITION = 2
End Enum

Public Enum ENUMLanguageList
    ENGLISH = 0
    FRENCH = 1
    ESPAGNOL = 2
End Enum
