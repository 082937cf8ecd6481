''' <summary>
''' Document states, types, roles and actions as named values; the states number 0 (Ninguno) to 10
''' (Terminado) in declaration order, and Inicio assigns the service's state number straight to this
''' enum, so reordering changes its meaning.
''' </summary>
Public Enum enumEstadoDeDocumento
    Ninguno
    Vacio
    Nuevo
    Iniciado
    Revision
    ValidadoParaFirmar
    Firmado
    Aprobado
    Rechazado
    Transmitido
    Terminado
End Enum

Public Enum enumTipoDocumento
    enumesCambioConsignacion = 9
End Enum

Public Enum enumRolesUsuario
    Consulta
    Captura
End Enum

Public Enum enumAccionesDeDocumento
    Ninguna
    Nuevo
    Guardar
    Aprobar
    Rechazar
    Imprimir
    Copiar
    Autoasignar
    Incidencias
    snEmbarcacionPlaneacion
End Enum
