''' <summary>
''' Enumeraciones del sistema.
''' </summary>
Public Module Enumerados
    ''' <summary>
    ''' Modo de una captura: alta, modificación, consulta, eliminación, cancelación,
    ''' actualización (afectar) y desactualización (regresar a captura).
    ''' </summary>
    Public Enum ENTIPOACCION
        Altas = 1
        Modificar = 2
        Consulta = 3
        Eliminar = 4
        Cancelar = 5
        Actualizar = 6
        DesActualiza = 7
    End Enum
End Module
