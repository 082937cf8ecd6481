' Stand-in for the WSEDIV2ControlEJB document-control web service, a server that can't be had
' here: its data types and a service class that does the server's work on its own data. The
' seed WSEDIV2ControlEJB.xml (users and voyages) is copied beside the program; documents,
' incidents and mails go to a working copy of it there, WSEDIV2ControlEJB.datos.xml.

Namespace WSEDIV2ControlEJB

    Public Class ClsValidaUsuario
        Public nidempresa As String
        Public nidusuario As String
    End Class

    Public Class ClsCifrado
        Public PCifrado As String
    End Class

    Public Class ClsUsuario
        Public nidusuario As String
        Public nombre As String
        Public apellido_Paterno As String
        Public apellido_Materno As String
        Public nidempresa As String
        Public rol As Integer
    End Class

    Public Class ClsCambioConsignacion
        Public niddocumento As String
        Public nomcte As String
        Public navorigen As String
        Public navorigennombre As String
        Public navdestino As String
        Public navdestinonombre As String
        Public vid As String
        Public buque As String
        Public muelle As String
        Public fechaentrega As String
    End Class

    Public Class AduanaMultipleDocumento
        Public aduanaMultipleEmpresas As String()
    End Class

    Public Class ClsDocumento
        Public nid As String = ""
        Public codigo_de_documento As String
        Public fechacreacion As String
        Public estado_documento As String
        Public nidestado_documento As Integer
        Public descripcion_estado_documento As String
        Public descripcion As String
        Public asunto As String
        Public tipodocumento As String
        Public nidempresa As String
        Public nidusuario As String
        Public nidusuario_asignado As String
        Public firma As String
        Public firmante As String
        Public fecha_firma As String
        Public usuario_Solicitante As ClsUsuario
        Public relacion_Archivos As String()
        Public documentoAduanaMultiple As AduanaMultipleDocumento()
        Public cambioconsignacion As ClsCambioConsignacion
    End Class

    Public Class ClsAvisoArribo
        Public nidviaje As String
        Public nombreBuque As String
    End Class

    ''' <summary>A voyage: its ship, berth (a MUELLE of the catalog) and consignee agency (a NAVIERA).</summary>
    Public Class Viajes
        Public nidviaje As String
        Public buque As String
        Public muelle As String
        Public consignataria As String
    End Class

    Public Class ClsIncidencia
        Public niddocumento As String
        Public fecha As String
        Public usuario As String
        Public descripcion As String
    End Class

    Public Class ClsCorreo
        Public niddocumento As String
        Public nidempresa As String
        Public plantilla As Integer
        Public mensaje As String
        Public fecha As String
    End Class

    ''' <summary>Everything the service keeps, as it is written to its data file.</summary>
    Public Class DatosServicio
        Public Usuarios As New List(Of ClsUsuario)
        Public Viajes As New List(Of Viajes)
        Public Documentos As New List(Of ClsDocumento)
        Public Incidencias As New List(Of ClsIncidencia)
        Public Correos As New List(Of ClsCorreo)
    End Class

    Public Class WSEDIV2ControlEJBService

        Private Shared ReadOnly ESTADOS() As String = {"Ninguno", "Vacio", "Nuevo", "Iniciado", "Revision", "ValidadoParaFirmar", "Firmado", "Aprobado", "Rechazado", "Transmitido", "Terminado"}
        Private Const REVISION As Integer = 4, VALIDADO_PARA_FIRMAR As Integer = 5, APROBADO As Integer = 7, RECHAZADO As Integer = 8

        Public Shared ReadOnly Property Carpeta As String = AppDomain.CurrentDomain.BaseDirectory
        Public Shared ReadOnly Property ArchivoDeDatos As String = IO.Path.Combine(Carpeta, "WSEDIV2ControlEJB.datos.xml")

        Private mDatos As DatosServicio

        Private Function Cargar() As DatosServicio
            Dim archivo As String = ArchivoDeDatos
            If Not IO.File.Exists(archivo) Then archivo = IO.Path.Combine(Carpeta, "WSEDIV2ControlEJB.xml")
            Using lector As New IO.StreamReader(archivo)
                mDatos = CType(New Xml.Serialization.XmlSerializer(GetType(DatosServicio)).Deserialize(lector), DatosServicio)
            End Using
            Return mDatos
        End Function

        Private Function Guardar(ByVal resultado As Object) As Object
            Using escritor As New IO.StreamWriter(ArchivoDeDatos)
                Dim serializador As New Xml.Serialization.XmlSerializer(GetType(DatosServicio))
                serializador.Serialize(escritor, mDatos)
            End Using
            Return resultado
        End Function

        Private Function Usuario(ByVal nidusuario As String) As ClsUsuario
            Return Cargar().Usuarios.Find(Function(u) u.nidusuario = nidusuario)
        End Function

        Private Function NombreDe(ByVal usuario As ClsUsuario) As String
            Return usuario.nombre & " " & usuario.apellido_Paterno & " " & usuario.apellido_Materno
        End Function

        ''' <summary>
        ''' Loads the data and the document, refusing the call unless the token decrypts under the
        ''' named setting's key to the document's id.
        ''' </summary>
        Private Function DocumentoValidado(ByVal nid As String, ByVal cifrado As String, Optional ByVal llave As String = "CifradoDocumento") As ClsDocumento
            Dim texto As String = Nothing
            Try
                Dim datos() As Byte = Convert.FromBase64String(cifrado)
                Using aes As Security.Cryptography.Aes = Security.Cryptography.Aes.Create()
                    aes.Key = Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(Configuration.ConfigurationManager.AppSettings(llave)))
                    aes.IV = datos.Take(16).ToArray()
                    texto = Text.Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(datos, 16, datos.Length - 16))
                End Using
            Catch ex As Exception
            End Try
            If texto Is Nothing OrElse texto <> CStr(nid) Then Throw New Security.SecurityException("Cifrado no válido para el documento " & nid)
            Dim encontrado As ClsDocumento = Cargar().Documentos.Find(Function(d) d.nid = CStr(nid))
            If encontrado Is Nothing Then Throw New ArgumentException("No existe el documento " & nid)
            Return encontrado
        End Function

        Private Sub Incidencia(ByVal documento As ClsDocumento, ByVal nidusuario As String, ByVal descripcion As String)
            Dim quien As ClsUsuario = mDatos.Usuarios.Find(Function(u) u.nidusuario = nidusuario)
            mDatos.Incidencias.Add(New ClsIncidencia With {.niddocumento = documento.nid, .fecha = Format(Now, "yyyy-MM-dd HH:mm:ss"), .usuario = If(quien Is Nothing, nidusuario, NombreDe(quien)), .descripcion = descripcion})
        End Sub

        Private Sub CambiaEstado(ByVal documento As ClsDocumento, ByVal estado As Integer)
            documento.nidestado_documento = estado
            documento.estado_documento = CStr(estado)
            documento.descripcion_estado_documento = ESTADOS(estado)
        End Sub

        Private Function EnRevision(ByVal documento As ClsDocumento) As Boolean
            Return documento.nidestado_documento = VALIDADO_PARA_FIRMAR OrElse documento.nidestado_documento = REVISION
        End Function

        Public Function UsuarioConsulta(ByVal nidusuario As String) As ClsUsuario
            Return Usuario(nidusuario)
        End Function

        Public Function AvisosArriboConsulta() As ClsAvisoArribo()
            Return Cargar().Viajes.Select(Function(v) New ClsAvisoArribo With {.nidviaje = v.nidviaje, .nombreBuque = v.buque}).ToArray()
        End Function

        Public Function OperacionObtieneViaje(ByVal nidviaje As Integer) As Viajes()
            Dim viaje As Viajes = Cargar().Viajes.Find(Function(v) v.nidviaje = CStr(nidviaje))
            Return If(viaje Is Nothing, Nothing, {viaje})
        End Function

        ''' <summary>A new document of the type, requested by the caller: state Nuevo, code API-yyMMdd-NNNN.</summary>
        Public Function DocumentoNuevo(ByVal tipodocumento As String, ByVal credenciales As ClsValidaUsuario) As ClsDocumento
            Dim solicitante As ClsUsuario = Usuario(credenciales.nidusuario)
            If solicitante Is Nothing Then Throw New Security.SecurityException("Usuario no válido")
            Dim ahora As Date = Now
            Dim prefijo As String = "API-" & Format(ahora, "yyMMdd") & "-"
            Dim documento As New ClsDocumento With {.nid = CStr(mDatos.Documentos.Count + 1), .tipodocumento = tipodocumento, .fechacreacion = Format(ahora, "yyyy-MM-dd HH:mm:ss"),
                .codigo_de_documento = prefijo & (mDatos.Documentos.FindAll(Function(d) d.codigo_de_documento.StartsWith(prefijo)).Count + 1).ToString("0000"),
                .nidempresa = credenciales.nidempresa, .nidusuario = credenciales.nidusuario, .usuario_Solicitante = solicitante}
            CambiaEstado(documento, 2)
            mDatos.Documentos.Add(documento)
            Incidencia(documento, credenciales.nidusuario, "Documento " & documento.codigo_de_documento & " creado")
            Return Guardar(documento)
        End Function

        Public Function DocumentoConsulta(ByVal nid As Integer, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As ClsDocumento
            Return DocumentoValidado(nid, cifrado.PCifrado, "CifradoDocumentoPlaneacion")
        End Function

        ''' <summary>"I" stores the consignment record and leaves the document ValidadoParaFirmar; "U" updates it in ValidadoParaFirmar or Revision. A voyage the port does not know is refused.</summary>
        Public Function cambioConsignacionDocumento(ByVal registro As ClsCambioConsignacion, ByVal operacion As String, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim documento As ClsDocumento = DocumentoValidado(registro.niddocumento, cifrado.PCifrado)
            If mDatos.Viajes.Find(Function(v) v.nidviaje = registro.vid) Is Nothing Then Return "False"
            If operacion = "I" Then
                CambiaEstado(documento, VALIDADO_PARA_FIRMAR)
            ElseIf operacion <> "U" OrElse Not EnRevision(documento) Then
                Return "False"
            End If
            documento.cambioconsignacion = registro
            Incidencia(documento, credenciales.nidusuario, If(operacion = "I", "Cambio de consignación registrado", "Cambio de consignación actualizado"))
            Return Guardar("True")
        End Function

        ''' <summary>Takes the document for the caller: always when forced, else only when it is free or already the caller's.</summary>
        Public Function DocumentoAsignacion(ByVal nid As String, ByVal forzar As Boolean, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado.PCifrado)
            If Not forzar AndAlso Not String.IsNullOrEmpty(documento.nidusuario_asignado) AndAlso documento.nidusuario_asignado <> credenciales.nidusuario Then Return "False"
            documento.nidusuario_asignado = credenciales.nidusuario
            Incidencia(documento, credenciales.nidusuario, "Documento asignado")
            Return Guardar("True")
        End Function

        ''' <summary>Stores the digest with its signer and date; only the document's assignee signs.</summary>
        Public Function DocumentoFirma(ByVal nid As String, ByVal firma As String, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado.PCifrado)
            If documento.nidusuario_asignado <> credenciales.nidusuario Then Return "False"
            documento.firma = firma
            documento.firmante = NombreDe(mDatos.Usuarios.Find(Function(u) u.nidusuario = credenciales.nidusuario))
            documento.fecha_firma = Format(Now, "yyyy-MM-dd HH:mm:ss")
            Incidencia(documento, credenciales.nidusuario, "Documento firmado digitalmente")
            Return Guardar("True")
        End Function

        ''' <summary>A signed document in ValidadoParaFirmar or Revision moves on to Aprobado.</summary>
        Public Function DocumentoControlFlujo(ByVal nid As String, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado.PCifrado)
            If String.IsNullOrEmpty(documento.firma) OrElse Not EnRevision(documento) Then Return "False"
            CambiaEstado(documento, APROBADO)
            Incidencia(documento, credenciales.nidusuario, "Documento aprobado")
            Return Guardar("True")
        End Function

        Public Function DocumentoRechazo(ByVal nid As String, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado.PCifrado)
            If Not EnRevision(documento) Then Return "False"
            CambiaEstado(documento, RECHAZADO)
            Incidencia(documento, credenciales.nidusuario, "Documento rechazado")
            Return Guardar("True")
        End Function

        Public Function DocumentoIncidencias(ByVal nid As String, ByVal credenciales As ClsValidaUsuario, ByVal cifrado As ClsCifrado) As ClsIncidencia()
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado.PCifrado)
            Return mDatos.Incidencias.FindAll(Function(i) i.niddocumento = documento.nid).ToArray()
        End Function

        ''' <summary>The port system's record: the voyage's consignee becomes the document's destination agency.</summary>
        Public Function CambiaConsignaBuqueSip(ByVal nid As String, ByVal cifrado As String) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado)
            Dim viaje As Viajes = mDatos.Viajes.Find(Function(v) v.nidviaje = documento.cambioconsignacion.vid)
            If viaje Is Nothing Then Return "False"
            viaje.consignataria = documento.cambioconsignacion.navdestino
            Incidencia(documento, documento.nidusuario_asignado, "Viaje " & viaje.nidviaje & " consignado a " & viaje.consignataria & " en el SIP")
            Return Guardar("True")
        End Function

        ''' <summary>Puts the notification in the outbox with its company, template and text.</summary>
        Public Function EnviaMailCambioConsignacion(ByVal nid As String, ByVal nidempresa As String, ByVal plantilla As Integer, ByVal mensaje As String, ByVal cifrado As String) As String
            Dim documento As ClsDocumento = DocumentoValidado(nid, cifrado)
            mDatos.Correos.Add(New ClsCorreo With {.niddocumento = documento.nid, .nidempresa = nidempresa, .plantilla = plantilla, .mensaje = mensaje, .fecha = Format(Now, "yyyy-MM-dd HH:mm:ss")})
            Incidencia(documento, documento.nidusuario_asignado, "Correo de notificación enviado")
            Return Guardar("True")
        End Function

    End Class

End Namespace
