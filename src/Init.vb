''' <summary>
''' Holds a single shared MultiLanguage instance, reachable program-wide as ml.
''' </summary>
Module Init

    Public ml As MultiLanguage = New MultiLanguage

End Module
