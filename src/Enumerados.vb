''' <summary>
''' Enumeraciones del sistema.
''' </summary>
Public Module Enumerados
End Module
