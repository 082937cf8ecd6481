''' <summary>The answers and keys the documents are checked with, from the program's settings.</summary>
Public Class clControlMensajes
    Public RespuestaCorrecta As String
    Public CifradoDocumento As String
    Public CifradoDocumentoPlaneacion As String

    Public Function ActualizaControlMensajes() As clControlMensajes
        Dim ajustes As Specialized.NameValueCollection = Configuration.ConfigurationManager.AppSettings
        Return New clControlMensajes With {.RespuestaCorrecta = ajustes("RespuestaCorrecta"), .CifradoDocumento = ajustes("CifradoDocumento"), .CifradoDocumentoPlaneacion = ajustes("CifradoDocumentoPlaneacion")}
    End Function
End Class

''' <summary>The user the program runs for.</summary>
Public Class clValidaUsuario
    Public nidempresa As String
    Public nidusuario As String
    Public NUsuario As String
    Public rol As enumRolesUsuario
End Class
