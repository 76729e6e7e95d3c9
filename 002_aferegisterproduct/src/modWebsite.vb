''' <summary>
''' The site's root address, shared by the registration wizard and the shredder.
''' </summary>
Public Module modWebsite
    Public Const Webpage As String = "http://valnofen.example/"
End Module
