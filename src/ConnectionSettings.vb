''' <summary>
''' Declares an empty module with no members or behavior of its own.
''' </summary>
Module ConnectionSettings
End Module
