''' <summary>
''' The start: CambioConsignacion.exe nidusuario [nid documento [acción]]. The user comes from the
''' service's users; a document opens in the state the service holds for it, and without one the
''' window opens empty.
''' </summary>
Public Module Inicio

    Public Sub Main(ByVal args() As String)
        Application.EnableVisualStyles()
        Dim forma As cambioConsignacion = IniciaForma(args)
        ' A Nothing form means the arguments were unusable and the message was already shown, so
        ' the message loop never starts and the program ends.
        If forma IsNot Nothing Then Application.Run(forma)
    End Sub

    Public Function IniciaForma(ByVal args() As String) As cambioConsignacion
        PAR_ControlMensajes = PAR_ControlMensajes.ActualizaControlMensajes
        ' No arguments and a user the service does not return both end in the usage message.
        Dim usuario As WSEDIV2ControlEJB.ClsUsuario = If(args.Length = 0, Nothing, WS_WSEDIV2ControlEJB.UsuarioConsulta(args(0)))
        If usuario Is Nothing Then
            MsgBox("Uso: CambioConsignacion.exe <nidusuario> [<nid documento> [<acción>]]")
            Return Nothing
        End If
        PAR_ValidaUsuario.nidusuario = usuario.nidusuario
        PAR_ValidaUsuario.nidempresa = usuario.nidempresa
        PAR_ValidaUsuario.NUsuario = usuario.nombre & " " & usuario.apellido_Paterno & " " & usuario.apellido_Materno
        PAR_ValidaUsuario.rol = usuario.rol

        ' CInt throws on an id that is not a number; an id of 0 means no document, so the state
        ' stays Vacio and the service is not asked.
        Dim nid As Integer = If(args.Length > 1, CInt(args(1)), 0)
        Dim estado As enumEstadoDeDocumento = enumEstadoDeDocumento.Vacio
        If nid <> 0 Then
            Dim cifrado As New WSEDIV2ControlEJB.ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)}
            estado = CInt(WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, cifrado).estado_documento)
        End If
        ' Enum.Parse takes a member name such as "Aprobar", or its number; it is case-sensitive
        ' here and throws on an unknown name.
        Dim accion As enumAccionesDeDocumento = If(args.Length > 2, [Enum].Parse(GetType(enumAccionesDeDocumento), args(2)), enumAccionesDeDocumento.Ninguna)

        Dim forma As New cambioConsignacion
        forma.Init(estado, enumTipoDocumento.enumesCambioConsignacion, enumRolesUsuario.Captura, nid, Nothing, accion)
        Return forma
    End Function

End Module
