Imports System.Data.SqlClient

''' <summary>
''' Conexión al servidor SQL y rutinas de datos compartidas por las formas.
''' </summary>
Public Module Conexiones
End Module
