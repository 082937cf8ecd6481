' Captures and manages a consignment change document, keeping the current document in the shared
' global gobjEJBDocumento and its state in gEstadoDocumentoActual, which every operation reads and
' updates. Init sets those globals, loads the document through the web service, enables controls
' for its state and can run an initial action. Nuevo and Guardar create the document by sending
' the cambioconsignacion fields with "I", or update it with "U", then reload it so the form shows
' what the server holds. Aprobar runs validate, update, sign, flow change, an optional SIP change
' and mail, in that order. Most operations end by refreshing the toolbar through
' habilitaBotonesPorEstado.
Imports MdlGeneralesEX
Imports MdlGeneralesEX.mdlGenerales
Imports System.Math

Public Class cambioConsignacion
    Inherits MdlGeneralesEX.DefaultForm
    Implements MdlGeneralesEX.MFB

#Region "Variables Globales"
    ''' <summary>
    ''' Kept as Object, not Form, so FormClosed can make the late-bound call ejecutarConsulta on
    ''' whatever caller opened this form; Nothing means there is no caller to refresh.
    ''' </summary>
    Dim objParent As Object
#End Region

#Region "Metodos Iniciales de la Forma"

    ''' <summary>
    ''' Entry point used by the caller instead of a plain constructor. pObjDocumento is the document
    ''' id. pParent must be a Form or Nothing, because it is cast to Form further down.
    ''' penumAccionInicialDeDocumento lets the caller open the form and run one operation straight
    ''' away.
    ''' </summary>
    Public Overloads Sub Init(ByVal penumEstadoDoc As enumEstadoDeDocumento, ByVal pTipoDocumento As enumTipoDocumento, ByVal pTipoRolDocumento As enumRolesUsuario, Optional ByVal pObjDocumento As Integer = 0, Optional ByVal pParent As Object = Nothing, Optional ByVal penumAccionInicialDeDocumento As enumAccionesDeDocumento = enumAccionesDeDocumento.Ninguna)

        'Inicializacion Global del control de mensajes
        PAR_ControlMensajes = New clControlMensajes
        ' The new instance is immediately replaced by whatever ActualizaControlMensajes returns,
        ' and that result is what later code reads (for example RespuestaCorrecta and the
        ' encryption keys).
        PAR_ControlMensajes = PAR_ControlMensajes.ActualizaControlMensajes

        ' Stored before the Try so FormClosed can still refresh the caller even if loading the
        ' document fails below.
        objParent = pParent

        Try
            'Limpia todos los controles
            limpiarControles(Me)

            'Hereda el valor del estado del documento a la variable global
            gEstadoDocumentoActual = penumEstadoDoc

            ' If pParent is not Nothing and not a Form, this cast throws and control jumps to the
            ' Catch, skipping all loading and enabling.
            gobjParent = CType(pParent, Form)

            ' Role and type are copied into shared state that habilitaBotonesPorEstado and
            ' habilitarDeshabilitarCaptura read later, so these must be set before either is
            ' called.
            Me.pTipoRolDocumento = pTipoRolDocumento
            gTipoDocumento = pTipoDocumento


            ' A Vacio state loads nothing and leaves every control disabled.
            If penumEstadoDoc = enumEstadoDeDocumento.Vacio Then

                'Deshabilita el menu para evitar errores
                habilitaDeshabilitaControles(Me, False)

            Else
                ' With an id of 0 the document is requested with id 0 and the header is then also
                ' filled through mostrarDatos. Any other id only goes through obtenerDocumento,
                ' which fills the controls itself.
                If pObjDocumento = 0 Then

                    obtenerDocumento(pObjDocumento)
                    mostrarDatos()

                Else

                    obtenerDocumento(pObjDocumento)

                End If

            End If

            'Habilita los botones de acuerdo al estado del documento
            habilitaDeshabilitaControles(Me, False)
            ' Everything is disabled first, then habilitarDeshabilitarCaptura re-enables only what
            ' the state, role and company allow. Reversing these two calls would leave the form
            ' fully disabled.
            habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            habilitarDeshabilitarCaptura()

            'invoca directamente a algun método que nos interese, por ejemplo al guardar o rechazar
            Select Case penumAccionInicialDeDocumento

                Case enumAccionesDeDocumento.Aprobar
                    ' Initial actions run after enablement, so each one starts from the same
                    ' button state the user would see.
                    Aprobar()

                Case enumAccionesDeDocumento.Autoasignar
                    ' Empty company and user ids are passed here. CrearDocumento, by contrast,
                    ' passes the logged-in user's ids.
                    Autoasignar("", "")

                Case enumAccionesDeDocumento.Copiar
                    Copiar()

                Case enumAccionesDeDocumento.Guardar

                    Guardar()

                Case enumAccionesDeDocumento.Imprimir
                    imprimirDocumento()

                Case enumAccionesDeDocumento.Incidencias

                    mostrarIncidencias(gobjEJBDocumento)

                Case enumAccionesDeDocumento.Nuevo

                    Nuevo()

                Case enumAccionesDeDocumento.Rechazar

                    Rechazar()

                Case enumAccionesDeDocumento.Ninguna
                ' Ninguna and snEmbarcacionPlaneacion both fall through and do nothing.
                Case enumAccionesDeDocumento.snEmbarcacionPlaneacion

            End Select


            ' Runs last so that trip, vessel and origin line fields filled in by the load or by
            ' the initial action become read-only.
            deshabilitaCampos()

        Catch ex As Exception


            ' Any failure while loading ends here. The message appends the code of whatever
            ' document is currently held in gobjEJBDocumento.
            MessageBox.Show("´Código(3):Problema al cargar el documento, Informe al administrador del sistema documento:" + gobjEJBDocumento.codigo_de_documento)

        End Try

    End Sub


    ''' <summary>
    ''' Copies header values from gobjEJBDocumento into the form. Pass False to skip code, creation
    ''' date and state and refresh only the remaining fields. Every failure is swallowed, so a
    ''' partly loaded document leaves the form partly filled.
    ''' </summary>
    Private Sub mostrarDatos(Optional ByVal blnInicializaBloqueEncabezado As Boolean = True)

        Dim intTotalDeRenglones As Integer = 0

        Try

            If blnInicializaBloqueEncabezado Then

                Me.txtCodigo.Text = gobjEJBDocumento.codigo_de_documento


                Me.dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion

                Me.txtEstado.Text = gobjEJBDocumento.estado_documento

            End If


            ' The document's description and subject are overwritten with the form title on every
            ' call, so they always follow the window caption.
            gobjEJBDocumento.descripcion = Me.Text
            gobjEJBDocumento.asunto = Me.Text

            Me.txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno

            ' Wrapped separately so a document without attachments or customs entries does not
            ' abort the outer block.
            Try
                intTotalDeRenglones = gobjEJBDocumento.relacion_Archivos.Length

            Catch ex As Exception


            End Try

            Try
                If Not gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas Is Nothing Then
                    intTotalDeRenglones = gobjEJBDocumento.documentoAduanaMultiple(0).aduanaMultipleEmpresas.Length
                End If
            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Metodos de Habilitacion de Captura"

    'Sobrecarga
    'Esta es la habilitacion inicial
    Protected Overloads Sub habilitarDeshabilitarCaptura() Implements MdlGeneralesEX.MFB.habilitarDeshabilitarCaptura

        ' Editing is allowed only while the document is Nuevo or ValidadoParaFirmar and the user
        ' holds the document role. Or and And do not short-circuit, so tieneElRolUsuario is always
        ' evaluated.
        If ((gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.ValidadoParaFirmar)) And tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta) Then

            ' Even with the right state and role, only users of the company that owns the document
            ' may edit it. Other companies still get their toolbar buttons refreshed, but with
            ' controls disabled.
            If gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa Then
                'Se habilitan los control de acuerdo al permiso de edición
                habilitaDeshabilitaControles(Me, True)
                habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            Else
                habilitaDeshabilitaControles(Me, False)
                habilitaBotonesPorEstado(gEstadoDocumentoActual, Me.pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)
            End If
        Else
            ' For these states nothing is changed here, so the controls keep whatever enablement
            ' was set before this call.
            If (gEstadoDocumentoActual = enumEstadoDeDocumento.Firmado) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Iniciado) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Aprobado) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Transmitido) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.ValidadoParaFirmar) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado) Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Terminado) Then
                'Las funciones de autosignacíon y liberación deben ahilitarse para dejar usar los documentos.

            ElseIf (gEstadoDocumentoActual = enumEstadoDeDocumento.Terminado) And tieneElRolUsuario(pTipoRolDocumento).Equals(PAR_ControlMensajes.RespuestaCorrecta) Then
                If (gTipoDocumento = 11 Or gTipoDocumento = 12 Or gTipoDocumento = 16) Then
                End If
            End If

        End If

        'Controles generales (Controles que siempre estarán deshabilitados)
        txtCodigo.Enabled = False
        ' These assignments run after the branches above, so they override a full
        ' habilitaDeshabilitaControles(Me, True). Moving them before the branches would let users
        ' edit code, issuer and state.
        txtEmisor.Enabled = False
        txtEstado.Enabled = False
        txtViaje.ReadOnly = True


        'Se deshabilitan controles que deberian estar siempre deshabilitados
        dtpFechaDeCreacion.Enabled = False


    End Sub

#End Region

#Region "Operación del Documento"

    ''' <summary>
    ''' Starts a blank document. The global document is replaced before the permission check, so
    ''' even a refused Nuevo drops the previously loaded document object.
    ''' </summary>
    Sub Nuevo() Implements MdlGeneralesEX.MFB.Nuevo

        gobjEJBDocumento = New WSEDIV2ControlEJB.ClsDocumento
        Dim blnRespuesta As Boolean = True

        If validaPermisoDeCreacion(enumTipoDocumento.enumesCambioConsignacion) = True Then

            ' The new document is owned by the user's company, which is what
            ' habilitarDeshabilitarCaptura later compares to decide whether editing is allowed.
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa

            habilitaDeshabilitaControles(Me, True)

            gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo

            ' Clearing comes after enabling, so the placeholder texts set next are not wiped.
            limpiarControles(Me)

            Me.txtEmisor.Text = PAR_ValidaUsuario.NUsuario
            Me.txtEstado.Text = "Nuevo"
            Me.txtCodigo.Text = "En Elaboración"
            ' Hides the left and right toolbar buttons while a new document is being drafted.
            Me.BarraSuperior1.tlbarBtnIzq.Visible = False
            Me.BarraSuperior1.tlbarBtnDer.Visible = False
            txtFechaEntrega.Value = DateTime.Now
            txtHoraEntrada.Value = DateTime.Now

            blnRespuesta = True

        Else

            MsgBox("El Documento no debe ser creado por miembros de API")

            blnRespuesta = False

        End If

        ' Runs in both branches, so the dock and shipping line catalogs are loaded even when
        ' creation was refused.
        EnlazarControles()
        'Refresca los botones en los que se puede acceder
        habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

    End Sub

#Region "Aprobar"

    ''' <summary>
    ''' Each step runs only if the previous one succeeded, and each failure shows its own message.
    ''' The cursor reset, button refresh and capture refresh at the end run in every case.
    ''' </summary>
    Sub Aprobar() Implements MdlGeneralesEX.MFB.Aprobar

        Dim strCamposFaltantes As String = ""
        Dim strRetornoCambioConsignacion As String = ""

        Me.Cursor = Cursors.WaitCursor

        ' ValidaCampos marks empty required fields. strCamposFaltantes is never filled, so the
        ' message only carries the fixed text.
        If validaDatos() = True Then

            'Checamos autoasignacion
            If validaAutoAsignacion(False) = True Then

                'Actualizamos el Docuemnto antes de firmar
                If actualizacionDeDocumento() = True Then

                    ' The document is saved first so that the signature covers the data currently
                    ' on the form.
                    If firmarDocumentoDigitalmente() Then

                        If ControlDeFlujos(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario) = True Then

                            ' The state is set locally, in both the document object and the
                            ' global, only after the flow change succeeds.
                            gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Aprobado

                            Me.txtEstado.Text = "Aprobado"
                            gEstadoDocumentoActual = enumEstadoDeDocumento.Aprobado

                            habilitaDeshabilitaControles(Me, False)

                            ' The SIP consignment change is requested only when the user's company
                            ' id equals "1". A failure there only shows a message; the document
                            ' stays Aprobado and the mail is still sent.
                            If PAR_ValidaUsuario.nidempresa.Equals("1") Then
                                Try
                                    ' The web service receives the document id together with a
                                    ' value derived from the document id under the
                                    ' CifradoDocumento key. The same pairing is used by the
                                    ' update, create and mail calls.
                                    strRetornoCambioConsignacion = WS_WSEDIV2ControlEJB.CambiaConsignaBuqueSip(gobjEJBDocumento.nid, Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid))
                                Catch ex As Exception
                                    MessageBox.Show("Problemas al hacer cambio de consignacion en el Sip")
                                End Try
                            End If

                            ' Mail failures are swallowed inside envioMail, so approval never
                            ' fails because of the notification.
                            envioMail()
                        Else

                            MsgBox("Problema con el Cambio de Flujo")

                        End If


                    Else

                        MsgBox("Error al firmar digitalmente el documento")

                    End If


                Else

                    MsgBox("Error en la Actualización Antes del Firmado")

                End If


            Else

                MsgBox("El documento esta siendo operado por otro usuario")

            End If

        Else

            MsgBox("El documento debe estar completo en su información, debe llenar todos los campos" & strCamposFaltantes)

        End If

        'Refresca los botones en los que se puede acceder
        Me.Cursor = Cursors.Default
        habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

        ' Called after the state changes, so an approved document falls outside the editable
        ' states and its controls stay disabled.
        habilitarDeshabilitarCaptura()

    End Sub

#End Region


    ''' <summary>
    ''' Reached from the Grabar toolbar button or as an initial action from Init. The cursor is
    ''' restored at the end whether or not validation passed.
    ''' </summary>
    Private Sub Guardar()

        Dim strCamposFaltantes As String = ""


        Me.Cursor = Cursors.WaitCursor

        If validaDatos() = True Then

            ' Nuevo creates the document, while ValidadoParaFirmar or Revision updates it. Both
            ' then leave it in ValidadoParaFirmar. In any other state nothing is saved, but the
            ' document is still reloaded once it has an id.
            If gEstadoDocumentoActual = enumEstadoDeDocumento.Nuevo Then
                'Creacion y autosignacion del Documento

                If CrearDocumento() = True Then

                    ' A freshly created document moves straight to ValidadoParaFirmar, ready to be
                    ' signed through Aprobar.
                    gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.ValidadoParaFirmar
                    gEstadoDocumentoActual = enumEstadoDeDocumento.ValidadoParaFirmar

                    MsgBox("Documento creado con éxito, No olvide Firmar")
                    ' gblnHuboCambios tells shared code that this form saved changes.
                    gblnHuboCambios = True

                Else

                    ' Only the document object is marked Ninguno here. If CrearDocumento returned
                    ' False after the document already had an id, the global state stays Nuevo and
                    ' a new Guardar tries to create it again.
                    gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.Ninguno
                    MsgBox("Problemas al Crear el Documento, Verifique el Numero de Viaje")

                End If


            ElseIf gEstadoDocumentoActual = enumEstadoDeDocumento.ValidadoParaFirmar Or (gEstadoDocumentoActual = enumEstadoDeDocumento.Revision) Then

                'Si se informa correctamente la bandera modifica cambios a true para regresar

                If actualizacionDeDocumento() Then

                    gobjEJBDocumento.nidestado_documento = enumEstadoDeDocumento.ValidadoParaFirmar
                    gEstadoDocumentoActual = enumEstadoDeDocumento.ValidadoParaFirmar
                    gblnHuboCambios = True

                    MsgBox("Documento actualizado, No olvide Firmar")

                End If

            End If

            'Recarga los valores del documento a la variable global
            If gobjEJBDocumento.nid <> "" Then obtenerDocumento(gobjEJBDocumento.nid)

            'Refresca los botones en los que se puede acceder
            habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

        Else

            ' strCamposFaltantes stays empty. The specific fields are flagged by the error
            ' provider instead.
            MsgBox("Debe llenar todos los campos " & strCamposFaltantes)

        End If

        Me.Cursor = Cursors.Default


    End Sub


    ''' <summary>
    ''' Copying has no behaviour for this document type, so both the initial action and the toolbar
    ''' button do nothing.
    ''' </summary>
    Sub Copiar() Implements MdlGeneralesEX.MFB.Copiar


    End Sub

    ''' <summary>
    ''' Prints from the form rather than from gobjEJBDocumento, which is why the document is
    ''' reloaded first. Edits that were never saved are overwritten by server values before
    ''' printing.
    ''' </summary>
    Sub imprimirDocumento() Implements MdlGeneralesEX.MFB.imprimirDocumento

        Try

            Dim rptfrmImpresion As New MdlGeneralesEX.FormaDeImpresion
            Dim rptConsignacion As New rptCambioConsignacion

            obtenerDocumento(gobjEJBDocumento.nid)
            ' Text parameters are uppercased for the report. Dates are passed as DateTime values,
            ' so the report does its own formatting.
            rptConsignacion.SetParameterValue("cliente", Me.txtCliente.Text.ToUpper)
            rptConsignacion.SetParameterValue("nombreBuque", Me.txtBuque.Text.ToUpper)
            rptConsignacion.SetParameterValue("nombreMuelle", Me.txtMuelles.Text.ToUpper)
            rptConsignacion.SetParameterValue("navieraDestino", Me.txtNavieraDestino.Text.ToUpper)
            rptConsignacion.SetParameterValue("fechaEntrega", Me.txtFechaEntrega.Value)
            rptConsignacion.SetParameterValue("horaEntrega", Me.txtHoraEntrada.Value)
            rptConsignacion.SetParameterValue("navieraOrigen", Me.txtNavieraOrigen.Text.ToUpper)
            rptConsignacion.SetParameterValue("fechaCreacion", Me.dtpFechaDeCreacion.Value)
            ' The signature block comes from firmaReportes, the same value that envioMail sends
            ' with the notification.
            rptConsignacion.SetParameterValue("expedienteFirma", firmaReportes())
            rptfrmImpresion.CrystalReportViewer1.ReportSource = rptConsignacion
            rptfrmImpresion.Show()

        Catch ex As Exception

            MsgBox("Problemas en la informacin de Impresin, Comunique a la API para verificar")

        End Try

    End Sub

    ''' <summary>
    ''' The form is saved before the rejection so the rejected document holds the current data.
    ''' RechazarDocumento reports success only through gEstadoDocumentoActual, which is why the
    ''' state is checked afterwards.
    ''' </summary>
    Sub Rechazar() Implements MdlGeneralesEX.MFB.Rechazar

        If validaDatos() Then

            If actualizacionDeDocumento() = True Then

                RechazarDocumento()

                If gEstadoDocumentoActual = enumEstadoDeDocumento.Rechazado Then

                    habilitarDeshabilitarCaptura()
                    'Refresca los botones en los que se puede acceder
                    habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)


                    Me.txtEstado.Text = "Rechazado"

                End If

            Else
                MessageBox.Show("Error el documento no puede ser actualizado")
            End If


        Else

            MessageBox.Show("Error de Validación de datos")

        End If

        'Refresca los botones en los que se puede acceder
        habilitaBotonesPorEstado(gEstadoDocumentoActual, pTipoRolDocumento, gTipoDocumento, gobjEJBDocumento)

    End Sub

#End Region

#Region "Manejadores de Barra Superior"


    ''' <summary>
    ''' Toolbar events route to the same operations Init can trigger. Handlers with empty bodies
    ''' deliberately do nothing.
    ''' </summary>
    Private Sub BarraSuperior1_ApiAprobar_Click() Handles BarraSuperior1.ApiAprobar_Click
        Aprobar()
    End Sub

    Private Sub BarraSuperior1_ApiAutoasignar_Click() Handles BarraSuperior1.ApiAutoasignar_Click

    End Sub

    Private Sub BarraSuperior1_ApiCerrar_Click() Handles BarraSuperior1.ApiCerrar_Click

        Salir()

    End Sub

    Private Sub BarraSuperior1_ApiCopiarDocumento_Click() Handles BarraSuperior1.ApiCopiarDocumento_Click

    End Sub

    Private Sub BarraSuperior1_ApiDer_Click() Handles BarraSuperior1.ApiDer_Click

    End Sub

    Private Sub BarraSuperior1_ApiDesHacer_Click() Handles BarraSuperior1.ApiDesHacer_Click

    End Sub

    Private Sub BarraSuperior1_ApiGrabar_Click() Handles BarraSuperior1.ApiGrabar_Click

        Guardar()

    End Sub

    Private Sub BarraSuperior1_ApiImpresion_Click() Handles BarraSuperior1.ApiImpresion_Click

        imprimirDocumento()

    End Sub

    Private Sub BarraSuperior1_ApiIzq_Click() Handles BarraSuperior1.ApiIzq_Click

    End Sub

    Private Sub BarraSuperior1_ApiRechazar_Click() Handles BarraSuperior1.ApiRechazar_Click

        Rechazar()

    End Sub

    Private Sub BarraSuperior1_ApiNuevo_Click() Handles BarraSuperior1.ApiNuevo_Click

        Nuevo()

    End Sub

#End Region


#Region "Métodos Específicos del Documento"

    ''' <summary>
    ''' Checks every required field rather than stopping at the first, so each empty one gets its
    ''' own error mark. Whitespace-only input counts as empty because of Trim; for example, "   "
    ''' gives length 0 and a return of 1.
    ''' </summary>
    Private Function ValidaCampos() As Integer Implements MdlGeneralesEX.MFB.ValidaCampos

        ' Regresa :
        ' 0 = Si los campos por default estan llenos
        ' 1 = No
        ' Agregar validaciones específicas de este documento

        Dim pintValidacionCampos As Integer
        With Me
            If .txtViaje.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(.txtViaje, "Verifique este campo")
                pintValidacionCampos = 1
            End If

            If .txtCliente.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(.txtCliente, "Verifique este campo")
                pintValidacionCampos = 1
            End If

            If .txtBuque.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.txtBuque, "Verifique este campo")
                pintValidacionCampos = 1
            End If

            If .txtMuelles.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.txtMuelles, "Verifique este campo")
                pintValidacionCampos = 1
            End If

            If .txtNavieraOrigen.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.txtNavieraOrigen, "Verifique este campo")
                pintValidacionCampos = 1
            End If

            If .txtNavieraDestino.Text.Trim.Length = 0 Then
                Me.errorProviderForm.SetError(Me.txtNavieraDestino, "Verifique este campo")
                pintValidacionCampos = 1
            End If

        End With

        ValidaCampos = pintValidacionCampos

    End Function
    'Con estas validaciones se da la habilitación Inicial

    Private Function validaDatos() As Boolean
        'Con esta funcion se valida que la informacion inicial que necesita el documento este completa
        Dim pblnvalidacionDatos As Boolean = False
        ' Any non-zero result from ValidaCampos would be accepted here, because only 1 is treated
        ' as a failure.
        Dim pintValidacionCampos As Integer = 0

        'Limpiamos el mensajero de Errores
        limpiarMensajeroDeError(Me, Me.errorProviderForm)

        ' Old marks are cleared first; otherwise a field fixed since the last attempt would keep
        ' showing its error.
        Me.errorProviderForm.Clear()

        pintValidacionCampos = ValidaCampos()

        If pintValidacionCampos = 1 Then
            pblnvalidacionDatos = False
        Else
            pblnvalidacionDatos = True
        End If

        validaDatos = pblnvalidacionDatos

    End Function

    ''' <summary>
    ''' Copies the form into cambioconsignacion, sends it with "U", then reloads the document. The
    ''' result is CBool of the service reply. If the call threw, the reply stays "", CBool("")
    ''' raises an exception, and the outer Catch returns False.
    ''' </summary>
    Private Function actualizacionDeDocumento() As Boolean Implements MdlGeneralesEX.MFB.actualizacionDeDocumento
        Dim strResultadoEJB As String = ""

        Try

            gobjEJBDocumento.cambioconsignacion.niddocumento = gobjEJBDocumento.nid
            gobjEJBDocumento.cambioconsignacion.nomcte = Me.txtCliente.Text
            gobjEJBDocumento.cambioconsignacion.navorigen = Me.txtNavieraOrigen.Value
            gobjEJBDocumento.cambioconsignacion.navorigennombre = Me.txtNavieraOrigen.Text
            gobjEJBDocumento.cambioconsignacion.navdestino = Me.txtNavieraDestino.Value
            gobjEJBDocumento.cambioconsignacion.navdestinonombre = Me.txtNavieraDestino.Text
            gobjEJBDocumento.cambioconsignacion.vid = Me.txtViaje.Text
            gobjEJBDocumento.cambioconsignacion.buque = Me.txtBuque.Text
            gobjEJBDocumento.cambioconsignacion.muelle = Me.txtMuelles.Text
            ' Date and time come from two separate controls. Their texts are joined with a space,
            ' parsed with the current culture, then written as "yyyy-MM-dd HH:mm:ss". If either
            ' text fails to parse, the outer Catch returns False before anything is sent.
            gobjEJBDocumento.cambioconsignacion.fechaentrega = Format(Convert.ToDateTime(Me.txtFechaEntrega.Text & " " & Me.txtHoraEntrada.Text), "yyyy-MM-dd HH:mm:ss")

            ' These credentials are built from the logged-in user, unlike CrearDocumento, which
            ' sends the shared PAR_ClsValidaUsuario.
            Dim pwsCifrado As New WSEDIV2ControlEJB.ClsCifrado
            Dim wsCredenciales As New WSEDIV2ControlEJB.ClsValidaUsuario


            Try

                wsCredenciales.nidempresa = PAR_ValidaUsuario.nidempresa
                wsCredenciales.nidusuario = PAR_ValidaUsuario.nidusuario

                If Not wsCredenciales Is Nothing Then

                    Try

                        pwsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid)

                        'aqui mandamos llamar a nuestro Web Service para guardar la actualizacion
                        strResultadoEJB = WS_WSEDIV2ControlEJB.cambioConsignacionDocumento(gobjEJBDocumento.cambioconsignacion, "U", wsCredenciales, pwsCifrado)

                    Catch ex As Exception
                        MsgBox("Error en actualizacion de documento, verifique su conecxión de internet" & vbCrLf & "Código:clDocumento(2)")
                    End Try
                Else
                    MsgBox("Credenciales de validación de acceso no se pueden crear para enviar actualizacion" & vbCrLf & "Código:clDocumento(2)")

                End If

            Catch ex As Exception
                MsgBox("Error en conversion de objetos" & vbCrLf & "Código:clDocumento(2)")
            End Try

            ' Capture refresh and reload run even when the service call failed, so the form always
            ' ends up showing the server copy. Any unsaved edits are replaced by it.
            habilitarDeshabilitarCaptura()
            'recupera los datos obtenidos y actualizados en el documento
            obtenerDocumento(gobjEJBDocumento.nid)

            actualizacionDeDocumento = CBool(strResultadoEJB)

        Catch ex As Exception

            actualizacionDeDocumento = False

        End Try

    End Function

    ''' <summary>
    ''' Walks the attachment list without doing anything; a missing list is swallowed by the Catch.
    ''' </summary>
    Private Function ArchivosActualizaLista() As Boolean

        Dim i As Integer

        Try

            For i = 0 To gobjEJBDocumento.relacion_Archivos.Length - 1

            Next

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Fills the document header, obtains a code and self-assigns the document to the user. These
    ''' calls must give gobjEJBDocumento an id, because the cambioconsignacion record is created and
    ''' sent with "I" only when nid is non-empty.
    ''' </summary>
    Private Function CrearDocumento() As Boolean

        Dim blnRespuesta As Boolean = False
        Try

            'Se actualiza la información existente del esta actualizacion
            gobjEJBDocumento.tipodocumento = CStr(gTipoDocumento)
            gobjEJBDocumento.nidempresa = PAR_ValidaUsuario.nidempresa
            gobjEJBDocumento.nidusuario = PAR_ValidaUsuario.nidusuario
            ' The creation date comes from the form's date picker, not the server clock, formatted
            ' the same way as the delivery date.
            gobjEJBDocumento.fechacreacion = Format(Me.dtpFechaDeCreacion.Value, "yyyy-MM-dd HH:mm:ss")
            obtenerCodigoDeDocumento(enumTipoDocumento.enumesCambioConsignacion)
            Call Autoasignar(PAR_ValidaUsuario.nidempresa, PAR_ValidaUsuario.nidusuario)

            If Not gobjEJBDocumento.nid = "" Then
                gobjEJBDocumento.cambioconsignacion = New WSEDIV2ControlEJB.ClsCambioConsignacion
                gobjEJBDocumento.cambioconsignacion.niddocumento = gobjEJBDocumento.nid
                gobjEJBDocumento.cambioconsignacion.nomcte = Me.txtCliente.Text
                gobjEJBDocumento.cambioconsignacion.navorigen = Me.txtNavieraOrigen.Value
                gobjEJBDocumento.cambioconsignacion.navorigennombre = Me.txtNavieraOrigen.Text
                gobjEJBDocumento.cambioconsignacion.navdestino = Me.txtNavieraDestino.Value
                gobjEJBDocumento.cambioconsignacion.navdestinonombre = Me.txtNavieraDestino.Text
                gobjEJBDocumento.cambioconsignacion.vid = Me.txtViaje.Text
                gobjEJBDocumento.cambioconsignacion.buque = Me.txtBuque.Text
                gobjEJBDocumento.cambioconsignacion.muelle = Me.txtMuelles.Text
                gobjEJBDocumento.cambioconsignacion.fechaentrega = Format(Convert.ToDateTime(Me.txtFechaEntrega.Text & " " & Me.txtHoraEntrada.Text), "yyyy-MM-dd HH:mm:ss")

                ' State and code are shown right after self-assignment, before the service
                ' confirms the insert.
                Me.txtEstado.Text = gobjEJBDocumento.estado_documento
                Me.txtCodigo.Text = gobjEJBDocumento.codigo_de_documento

                Dim pwsCifrado As New WSEDIV2ControlEJB.ClsCifrado
                Dim wsCredenciales As New WSEDIV2ControlEJB.ClsValidaUsuario
                Dim strResultadoEJB As String = ""
                wsCredenciales.nidusuario = PAR_ValidaUsuario.nidusuario
                wsCredenciales.nidempresa = PAR_ValidaUsuario.nidempresa
                pwsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid)
                ' PAR_ClsValidaUsuario is shared state, so setting it here also changes what
                ' obtenerDocumento sends later.
                PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
                PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
                strResultadoEJB = WS_WSEDIV2ControlEJB.cambioConsignacionDocumento(gobjEJBDocumento.cambioconsignacion, "I", PAR_ClsValidaUsuario, pwsCifrado)
                blnRespuesta = CBool(strResultadoEJB)

            Else
                ' Without an id the form leaves the Nuevo state, so Guardar no longer tries to
                ' create it and its update branch does not apply.
                gEstadoDocumentoActual = enumEstadoDeDocumento.Ninguno
                blnRespuesta = False

            End If

            CrearDocumento = blnRespuesta

        Catch ex As Exception

            CrearDocumento = False

        End Try

    End Function

    ''' <summary>
    ''' Reloads the dock and shipping line catalogs from XML files under the startup folder's
    ''' catalogos directory. The tables are cleared first because ReadXml appends rows, and repeated
    ''' loads would otherwise duplicate entries.
    ''' </summary>
    Private Sub EnlazarControles() Implements MdlGeneralesEX.MFB.EnlazarControles

        DS_Auxiliar.MUELLES.Clear()
        DS_Auxiliar.NAVIERAS.Clear()
        DS_Auxiliar.ReadXml(Application.StartupPath & "\catalogos\muelles.xml")
        DS_Auxiliar.ReadXml(Application.StartupPath & "\catalogos\navieras.xml")
        txtNavieraOrigen.DataBind()
        txtNavieraDestino.DataBind()
        txtMuelles.DataBind()
    End Sub

#End Region

#Region "Métodos Genéricos"

    ''' <summary>
    ''' Replaces gobjEJBDocumento with the server copy and overwrites every form field with it.
    ''' Guardar passes the string nid, which Visual Basic converts to Integer on the call.
    ''' </summary>
    Public Sub obtenerDocumento(ByVal nid As Integer)


        Dim pwsCifrado As New WSEDIV2ControlEJB.ClsCifrado
        Try


            'Enlazamos
            EnlazarControles()


            ' This lookup uses the CifradoDocumentoPlaneacion key, while updates, creation and
            ' mail use CifradoDocumento.
            pwsCifrado.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)
            PAR_ClsValidaUsuario.nidempresa = PAR_ValidaUsuario.nidempresa
            PAR_ClsValidaUsuario.nidusuario = PAR_ValidaUsuario.nidusuario
            gobjEJBDocumento = WS_WSEDIV2ControlEJB.DocumentoConsulta(nid, PAR_ClsValidaUsuario, pwsCifrado)

            Me.txtCodigo.Text = gobjEJBDocumento.codigo_de_documento

            Me.dtpFechaDeCreacion.Value = gobjEJBDocumento.fechacreacion

            Dim lEstado As enumEstadoDeDocumento = CInt(gobjEJBDocumento.estado_documento)
            Me.txtEstado.Text = gobjEJBDocumento.descripcion_estado_documento
            Me.txtEmisor.Text = gobjEJBDocumento.usuario_Solicitante.nombre & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Paterno & " " & gobjEJBDocumento.usuario_Solicitante.apellido_Materno

            Me.txtViaje.Text = gobjEJBDocumento.cambioconsignacion.vid
            Me.txtBuque.Text = gobjEJBDocumento.cambioconsignacion.buque
            Me.txtMuelles.Text = gobjEJBDocumento.cambioconsignacion.muelle
            Me.txtCliente.Text = gobjEJBDocumento.cambioconsignacion.nomcte
            ' Date and time controls are both set from the same stored delivery value, matching
            ' how it was composed when saving.
            Me.txtFechaEntrega.Value = gobjEJBDocumento.cambioconsignacion.fechaentrega
            Me.txtHoraEntrada.Value = gobjEJBDocumento.cambioconsignacion.fechaentrega
            Me.txtNavieraOrigen.Value = gobjEJBDocumento.cambioconsignacion.navorigen
            Me.txtNavieraDestino.Value = gobjEJBDocumento.cambioconsignacion.navdestino

        Catch ex As Exception

            ' A failed load shows the raw exception text. Fields assigned before the failure keep
            ' their new values and the rest keep their old ones.
            MsgBox(ex.Message)

        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Lets the caller refresh its list after this form closes. The call is late-bound, so it fails
    ''' at run time if the parent has no ejecutarConsulta.
    ''' </summary>
    Private Sub cambioConsignacion_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not objParent Is Nothing Then
            objParent.ejecutarConsulta()
        End If

    End Sub

    Private Sub cambioConsignacion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Overwrites the type that Init set from its parameter. Whichever of the two runs later
        ' decides gTipoDocumento.
        gTipoDocumento = enumTipoDocumento.enumesCambioConsignacion
    End Sub

    ''' <summary>
    ''' Fills trip, vessel, dock and origin line from the arrival notice picked in Dialog1. Nothing
    ''' from the dialog means no selection, and the form is left as it was.
    ''' </summary>
    Private Sub buscaPatente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buscaPatente.Click

        Dim busquedaDeEmbarcacion As WSEDIV2ControlEJB.ClsAvisoArribo
        Dim popDialog As New Dialog1

        busquedaDeEmbarcacion = popDialog.ShowDialog()

        If Not busquedaDeEmbarcacion Is Nothing Then

            ' Fetches the trip data by converting the notice's trip id to Int32. Only the first
            ' trip returned is used, for its dock.
            Dim viaje() As WSEDIV2ControlEJB.Viajes = WS_WSEDIV2ControlEJB.OperacionObtieneViaje(Convert.ToInt32(busquedaDeEmbarcacion.nidviaje))

            If Not viaje Is Nothing Then
                If Not busquedaDeEmbarcacion.nidviaje Is Nothing Then
                    Me.txtViaje.Text = CType(busquedaDeEmbarcacion.nidviaje, Long)
                End If

                If Not busquedaDeEmbarcacion.nombreBuque Is Nothing Then
                    Me.txtBuque.Text = busquedaDeEmbarcacion.nombreBuque
                End If

                If Not viaje(0).muelle Is Nothing Then
                    Me.txtMuelles.Value = viaje(0).muelle
                End If

                If Not PAR_ValidaUsuario.nidempresa Is Nothing Then
                    ' The origin shipping line is set to the user's own company id.
                    Me.txtNavieraOrigen.Value = PAR_ValidaUsuario.nidempresa
                End If

                Me.txtCliente.Focus()

            End If
        End If

        ' Runs even when nothing was selected, locking whatever fields already hold text.
        deshabilitaCampos()

    End Sub

    ''' <summary>
    ''' Makes trip, vessel and origin line read-only once they hold text. Nothing here sets them
    ''' back to editable, so a value can only be replaced by clearing the form.
    ''' </summary>
    Public Sub deshabilitaCampos()

        If Me.txtViaje.Text.Trim.Length > 0 Then
            Me.txtViaje.ReadOnly = True
        End If

        If Me.txtBuque.Text.Trim.Length > 0 Then
            Me.txtBuque.ReadOnly = True
        End If

        If Me.txtNavieraOrigen.Text.Trim.Length > 0 Then
            Me.txtNavieraOrigen.ReadOnly = True
        End If


    End Sub


    ''' <summary>
    ''' Sends the signed-document notification with the document id, the owning company, the
    ''' constant 20, the report signature and the encrypted id. The reply and any exception are both
    ''' ignored.
    ''' </summary>
    Private Sub envioMail()
        'Si el documento se firma correctamente se envia el correo electrónico que notifica al operador del documento que este se firmo
        Try
            Dim respuesta As String
            respuesta = WS_WSEDIV2ControlEJB.EnviaMailCambioConsignacion(gobjEJBDocumento.nid, gobjEJBDocumento.nidempresa, 20, firmaReportes(), Encriptado(PAR_ControlMensajes.CifradoDocumento, gobjEJBDocumento.nid))
        Catch er As Exception
        End Try
    End Sub

End Class
