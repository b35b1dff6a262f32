''' <summary>How part names are matched with the components of the library; the order of cboMatchLibrary.</summary>
Public Enum eMatchNameByType
    eNamingSecondary = 0
    eNamingSecondaryIfValuesExist = 1
    eNamingSecondaryNotInTestpoints = 2
    eNamingPreferValue2 = 3
    eNamingPreferValue2IfExists = 4
    eNamingPreferValue2NotInTestpoints = 5
End Enum

''' <summary>The entries of the secondary name combos that the matching modes test for.</summary>
Public Enum eMatchNameBySubType
    eNamingValue2NotInTestpoints = 0
    eNamingSecondary = 1
End Enum

''' <summary>What Load Settings does with the library folders of the loaded file (frmUpdateLibraryLocation).</summary>
Public Enum eChangeOptions As Byte
    ''' <summary>Take every option from the file, its library folders included.</summary>
    eWriteAllOptions = 0
    ''' <summary>Load nothing.</summary>
    eCancel = 1
    ''' <summary>Take the file's options but keep this machine's library folders.</summary>
    eUpdateLibraryLocation = 2
End Enum

''' <summary>Pages of the options TabControl, by SelectedTabIndex.</summary>
Public Enum eSupportSelected
    Models = 5
End Enum

''' <summary>The text encoding of IDF files.</summary>
Public Enum IDFEncoding
    ASCII = 0
    JIS = 1
    ChineseGB = 2
End Enum
