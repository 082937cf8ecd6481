''' <summary>The program's globals and the operations every document window shares.</summary>
Public Module mdlGenerales

    Public PAR_ControlMensajes As New clControlMensajes
    Public PAR_ValidaUsuario As New clValidaUsuario
    Public PAR_ClsValidaUsuario As New WSEDIV2ControlEJB.ClsValidaUsuario
    Public gEstadoDocumentoActual As enumEstadoDeDocumento
    Public gTipoDocumento As enumTipoDocumento
    Public gobjEJBDocumento As WSEDIV2ControlEJB.ClsDocumento
    Public gobjParent As Form
    Public gblnHuboCambios As Boolean
    Public WS_WSEDIV2ControlEJB As New WSEDIV2ControlEJB.WSEDIV2ControlEJBService

#Region "Controles"

    ''' <summary>Empties every editor and combo inside the control, at any depth.</summary>
    Public Sub limpiarControles(ByVal control As Control)
        For Each hijo As Control In control.Controls
            If TypeOf hijo Is TextBoxBase OrElse TypeOf hijo Is ComboBox Then hijo.Text = ""
            limpiarControles(hijo)
        Next
    End Sub

    ''' <summary>Enables or disables every editor, combo and button inside; the toolbar is left to habilitaBotonesPorEstado.</summary>
    Public Sub habilitaDeshabilitaControles(ByVal control As Control, ByVal blnHabilita As Boolean)
        For Each hijo As Control In control.Controls
            If TypeOf hijo Is TextBoxBase OrElse TypeOf hijo Is ComboBox OrElse TypeOf hijo Is ButtonBase Then hijo.Enabled = blnHabilita
            If Not TypeOf hijo Is BarraSuperior Then habilitaDeshabilitaControles(hijo, blnHabilita)
        Next
    End Sub

    ''' <summary>Removes the error marks of every editor and combo inside (the marks themselves are controls, so the list is copied first).</summary>
    Public Sub limpiarMensajeroDeError(ByVal control As Control, ByVal errorProvider As ErrorProvider)
        For Each hijo As Control In control.Controls.Cast(Of Control).ToList()
            If TypeOf hijo Is TextBoxBase OrElse TypeOf hijo Is ComboBox Then errorProvider.SetError(hijo, "")
            limpiarMensajeroDeError(hijo, errorProvider)
        Next
    End Sub

#End Region

#Region "Usuario"

    ''' <summary>AES under a key drawn from llave; the random IV leads the Base64 text.</summary>
    Public Function Encriptado(ByVal llave As String, ByVal texto As String) As String
        Using aes As Aes = Aes.Create()
            aes.Key = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(llave))
            Dim datos() As Byte = Encoding.UTF8.GetBytes(texto)
            Return Convert.ToBase64String(aes.IV.Concat(aes.CreateEncryptor().TransformFinalBlock(datos, 0, datos.Length)).ToArray())
        End Using
    End Function

    Public Function tieneElRolUsuario(ByVal rol As enumRolesUsuario) As String
        Return If(PAR_ValidaUsuario.rol = rol, PAR_ControlMensajes.RespuestaCorrecta, "")
    End Function

    ''' <summary>The port authority (company "1") reviews these documents; it does not create them.</summary>
    Public Function validaPermisoDeCreacion(ByVal tipo As enumTipoDocumento) As Boolean
        Return PAR_ValidaUsuario.nidempresa <> "1"
    End Function

#End Region

#Region "Operaciones del Documento"

    ''' <summary>The given user's credentials; empty ids stand for the current user.</summary>
    Private Function Credenciales(Optional ByVal nidempresa As String = "", Optional ByVal nidusuario As String = "") As WSEDIV2ControlEJB.ClsValidaUsuario
        Return New WSEDIV2ControlEJB.ClsValidaUsuario With {.nidempresa = If(nidempresa = "", PAR_ValidaUsuario.nidempresa, nidempresa), .nidusuario = If(nidusuario = "", PAR_ValidaUsuario.nidusuario, nidusuario)}
    End Function

    Private Function Cifrado(ByVal documento As WSEDIV2ControlEJB.ClsDocumento) As WSEDIV2ControlEJB.ClsCifrado
        Return New WSEDIV2ControlEJB.ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, documento.nid)}
    End Function

    ''' <summary>Gives the current document the id, code and state of a new document of the type.</summary>
    Public Sub obtenerCodigoDeDocumento(ByVal tipo As String)
        Dim nuevo As WSEDIV2ControlEJB.ClsDocumento = WS_WSEDIV2ControlEJB.DocumentoNuevo(tipo, Credenciales())
        gobjEJBDocumento.nid = nuevo.nid
        gobjEJBDocumento.codigo_de_documento = nuevo.codigo_de_documento
        gobjEJBDocumento.estado_documento = nuevo.estado_documento
        gobjEJBDocumento.nidestado_documento = nuevo.nidestado_documento
    End Sub

    Public Sub Autoasignar(ByVal nidempresa As String, ByVal nidusuario As String)
        Try
            WS_WSEDIV2ControlEJB.DocumentoAsignacion(gobjEJBDocumento.nid, True, Credenciales(nidempresa, nidusuario), Cifrado(gobjEJBDocumento))
        Catch ex As Exception
            MsgBox("No fue posible asignar el documento: " & ex.Message)
        End Try
    End Sub

    ''' <summary>True when the document is the user's or nobody's (then the user takes it), False when another user holds it.</summary>
    Public Function validaAutoAsignacion(ByVal pblnForzar As Boolean) As Boolean
        Try
            Return CBool(WS_WSEDIV2ControlEJB.DocumentoAsignacion(gobjEJBDocumento.nid, pblnForzar, Credenciales(), Cifrado(gobjEJBDocumento)))
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Signs a digest of the consignment data and the signer; the service keeps it with its date.</summary>
    Public Function firmarDocumentoDigitalmente() As Boolean
        Try
            Dim strFirma As String
            With gobjEJBDocumento.cambioconsignacion
                Dim datos() As Byte = Encoding.UTF8.GetBytes(String.Join("|", .niddocumento, .vid, .buque, .muelle, .nomcte, .navorigen, .navdestino, .fechaentrega, PAR_ValidaUsuario.nidusuario))
                strFirma = Convert.ToBase64String(SHA256.Create().ComputeHash(datos))
            End With
            If Not CBool(WS_WSEDIV2ControlEJB.DocumentoFirma(gobjEJBDocumento.nid, strFirma, Credenciales(), Cifrado(gobjEJBDocumento))) Then Return False
            gobjEJBDocumento.firma = strFirma
            gobjEJBDocumento.firmante = PAR_ValidaUsuario.NUsuario
            gobjEJBDocumento.fecha_firma = Format(Now, "yyyy-MM-dd HH:mm:ss")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function ControlDeFlujos(ByVal nidempresa As String, ByVal nidusuario As String) As Boolean
        Try
            Return CBool(WS_WSEDIV2ControlEJB.DocumentoControlFlujo(gobjEJBDocumento.nid, Credenciales(nidempresa, nidusuario), Cifrado(gobjEJBDocumento)))
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub RechazarDocumento()
        Try
            If CBool(WS_WSEDIV2ControlEJB.DocumentoRechazo(gobjEJBDocumento.nid, Credenciales(), Cifrado(gobjEJBDocumento))) Then
                gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado
                gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Rechazado
            End If
        Catch ex As Exception
            MsgBox("No fue posible rechazar el documento: " & ex.Message)
        End Try
    End Sub

    ''' <summary>Shows the document's incidents, one line each with date, user and text.</summary>
    Public Sub mostrarIncidencias(ByVal documento As WSEDIV2ControlEJB.ClsDocumento)
        Try
            Dim incidencias() As WSEDIV2ControlEJB.ClsIncidencia = WS_WSEDIV2ControlEJB.DocumentoIncidencias(documento.nid, Credenciales(), Cifrado(documento))
            MsgBox(String.Join(vbCrLf, incidencias.Select(Function(i) i.fecha & "  " & i.usuario & "  " & i.descripcion)), MsgBoxStyle.Information, "Incidencias " & documento.codigo_de_documento)
        Catch ex As Exception
            MsgBox("No fue posible consultar las incidencias: " & ex.Message)
        End Try
    End Sub

    ''' <summary>The signature block: signer, date and digest; empty while the document is unsigned.</summary>
    Public Function firmaReportes() As String
        If String.IsNullOrEmpty(gobjEJBDocumento.firma) Then Return ""
        Return "Firmado digitalmente por: " & gobjEJBDocumento.firmante & vbCrLf & "Fecha: " & gobjEJBDocumento.fecha_firma & vbCrLf & "Firma: " & gobjEJBDocumento.firma
    End Function

#End Region

End Module
