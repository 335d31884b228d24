''' <summary>
''' The station's settings: one AppConfig for the process, read from Visibility.xml by AppConfig's
''' own provider the first time App is used.
''' </summary>
Public Module App

    Public ReadOnly Configuration As AppConfig = LoadConfiguration()

    Private Function LoadConfiguration() As AppConfig
        Dim config As New AppConfig()
        config.Initialize(sectionName:=AppConfig.SectionName)
        Return config
    End Function

End Module
