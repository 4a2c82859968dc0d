''' <summary>
''' Rutinas de apoyo de las formas: botones, consultas de catálogo y permisos.
''' </summary>
Public Module VOficina
End Module
