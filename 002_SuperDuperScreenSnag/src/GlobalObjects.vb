''' <summary>
''' Holds the shared configuration object and a site address constant used across the application.
''' </summary>
Module GlobalObjects

#Region " Global Objects "

    Friend oConfig As ConfigClass

#End Region

    Public Const weburl As String = "sites.example/site/toolshed"

End Module
