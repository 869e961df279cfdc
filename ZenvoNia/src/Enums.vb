Option Compare Text

''' <summary>
''' The web services that clsBibleWebService can fetch a Bible passage from.
''' </summary>
Public Enum WHBibleWebProviders
    EasyJquery = 0
    XMLBibleAPI = 1
End Enum

''' <summary>
''' The requests clsBibleWebService can make of a provider.
''' </summary>
Public Enum ServiceCommandTypes
    GetPassage = 0
End Enum

''' <summary>
''' Show states for ShowWindow, with the values of the Windows SW_ constants.
''' </summary>
Public Enum nCmdShow
    SW_NORMAL = 1
    SW_MAXIMIZE = 3
End Enum
