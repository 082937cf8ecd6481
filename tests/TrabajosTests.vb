''' <summary>One test for each job of the window, through the start and the toolbar.</summary>
Public Class TrabajosTests
    Inherits PruebaDeVentana

    ''' <summary>
    ''' Opening with only a user id must show an empty window: client, new agency and voyage search
    ''' are disabled, and only Nuevo and Cerrar are offered.
    ''' </summary>
    <Fact>
    Public Sub AbreVacioConLaCapturaCerrada()
        Dim forma As cambioConsignacion = Abre("20")
        Assert.False(forma.txtCliente.Enabled)
        Assert.False(forma.txtNavieraDestino.Enabled)
        Assert.False(forma.buscaPatente.Enabled)
        Assert.Equal("Nuevo,Cerrar", Botones(forma))
    End Sub

    ''' <summary>
    ''' Nuevo must fill the emitter with user 20's full name from the seed, the state Nuevo and a
    ''' placeholder code, set today's delivery date, and load the four berths and three agencies
    ''' from the catalogs that DatosNuevos copied.
    ''' </summary>
    <Fact>
    Public Sub NuevoLlenaLosValoresIniciales()
        Dim forma As cambioConsignacion = Abre("20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        Assert.Equal("Juan Pérez Soto", forma.txtEmisor.Text)
        Assert.Equal("Nuevo", forma.txtEstado.Text)
        Assert.Equal("En Elaboración", forma.txtCodigo.Text)
        Assert.Equal(Date.Today, CDate(forma.txtFechaEntrega.Value).Date)
        Assert.Equal(4, forma.txtMuelles.Items.Count)
        Assert.Equal(3, forma.txtNavieraDestino.Items.Count)
        Assert.True(forma.txtCliente.Enabled)
    End Sub

    ''' <summary>
    ''' Cancel (Nothing) and OK with no row picked (-1) must both leave the voyage empty and the
    ''' ship editable; row 1 is voyage 1002, whose ship, berth and origin agency must fill in and
    ''' lock.
    ''' </summary>
    <Fact>
    Public Sub BuscarViajeLlenaYBloqueaLosCampos()
        Dim forma As cambioConsignacion = Abre("20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        EligeViaje(forma, Nothing)
        EligeViaje(forma, -1)
        Assert.Equal("", forma.txtViaje.Text)
        Assert.False(forma.txtBuque.ReadOnly)

        EligeViaje(forma, 1)
        Assert.Equal("1002", forma.txtViaje.Text)
        Assert.Equal("MAERSK LIMA", forma.txtBuque.Text)
        Assert.Equal("Muelle de Carga General", forma.txtMuelles.Text)
        Assert.Equal("Agencia Marítima del Golfo", forma.txtNavieraOrigen.Text)
        Assert.True(forma.txtBuque.ReadOnly)
        Assert.True(forma.txtNavieraOrigen.ReadOnly)
    End Sub

    ''' <summary>
    ''' The first document on fresh data gets id 1 and the suffix 0001, because the service counts
    ''' the codes that carry today's prefix and adds one; the "I" consignment call leaves it
    ''' ValidadoParaFirmar, and its assignee must be its creator, 20.
    ''' </summary>
    <Fact>
    Public Sub GuardarCreaElDocumento()
        Dim forma As cambioConsignacion = DocumentoGuardado()
        Assert.Equal({"Documento creado con éxito, No olvide Firmar"}, Mensajes)
        Assert.StartsWith("API-" & Format(Now, "yyMMdd") & "-0001", forma.txtCodigo.Text)
        Assert.Equal("ValidadoParaFirmar", forma.txtEstado.Text)
        Dim documento As ClsDocumento = Guardado(1)
        Assert.Equal("20", documento.nidusuario_asignado)
        Assert.Equal("FRUTAS DEL GOLFO", documento.cambioconsignacion.nomcte)
        Assert.Equal("2", documento.cambioconsignacion.navorigen)
        Assert.Equal("3", documento.cambioconsignacion.navdestino)
        Assert.Equal("Muelle de Contenedores", documento.cambioconsignacion.muelle)
        ' The delivery date was not set by hand, so it must fall within the two minutes before
        ' this check.
        Assert.InRange(CDate(documento.cambioconsignacion.fechaentrega), Now.AddMinutes(-2), Now)
    End Sub

    ''' <summary>
    ''' Voyage 1001 is removed from the service data after it was picked, so the service refuses the
    ''' consignment record as an unknown voyage; the window must report this and must not offer
    ''' Aprobar.
    ''' </summary>
    <Fact>
    Public Sub GuardarNoDaPorCreadoLoQueElServicioNoGuarda()
        Dim forma As cambioConsignacion = Abre("20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        EligeViaje(forma, 0)
        forma.txtCliente.Text = "FRUTAS DEL GOLFO"
        forma.txtNavieraDestino.Value = "3"
        QuitaDelServicio("Viajes", "1001")
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        Assert.Equal("Problemas al Crear el Documento, Verifique el Numero de Viaje", Mensajes(0))
        Assert.DoesNotContain("Aprobar", Botones(forma))

        ' Without the user the service gives no document id.
        QuitaDelServicio("Usuarios", "20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        EligeViaje(forma, 0)
        forma.txtCliente.Text = "GRANOS DEL NORTE"
        forma.txtNavieraDestino.Value = "3"
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        ' Because the whole list is compared, this second failure must open exactly one window,
        ' with the same text as the voyage failure.
        Assert.Equal({"Problemas al Crear el Documento, Verifique el Numero de Viaje"}, Mensajes)
    End Sub

    ''' <summary>
    ''' Moving the entry hour back one hour makes it differ from what was first saved, so the check
    ''' shows the update carried the field; only hours and minutes are compared.
    ''' </summary>
    <Fact>
    Public Sub GuardarActualizaElDocumento()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("20", "1")
        forma.txtCliente.Text = "GRANOS DEL NORTE"
        Dim hora As Date = CDate(forma.txtHoraEntrada.Value).AddHours(-1)
        forma.txtHoraEntrada.Value = hora
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        Assert.Equal({"Documento actualizado, No olvide Firmar"}, Mensajes)
        Assert.Equal("GRANOS DEL NORTE", Guardado(1).cambioconsignacion.nomcte)
        Assert.Equal(Format(hora, "HH:mm"), Format(CDate(Guardado(1).cambioconsignacion.fechaentrega), "HH:mm"))
    End Sub

    ''' <summary>
    ''' Reopening by id must restore every field from the service: the new agency is shown as agency
    ''' "3"'s name, and the hour equals the stored delivery date.
    ''' </summary>
    <Fact>
    Public Sub AbrirPorIdMuestraLoGuardado()
        Dim original As cambioConsignacion = DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("20", "1")
        Assert.Equal(original.txtCodigo.Text, forma.txtCodigo.Text)
        Assert.Equal("ValidadoParaFirmar", forma.txtEstado.Text)
        Assert.Equal("Juan Pérez Soto", forma.txtEmisor.Text)
        Assert.Equal("1001", forma.txtViaje.Text)
        Assert.Equal("MSC AURORA", forma.txtBuque.Text)
        Assert.Equal("Muelle de Contenedores", forma.txtMuelles.Text)
        Assert.Equal("FRUTAS DEL GOLFO", forma.txtCliente.Text)
        Assert.Equal("Agencia Marítima del Golfo", forma.txtNavieraOrigen.Text)
        Assert.Equal("Consignataria del Pacífico", forma.txtNavieraDestino.Text)
        Assert.Equal(CDate(Guardado(1).cambioconsignacion.fechaentrega), forma.txtHoraEntrada.Value)
    End Sub

    ''' <summary>
    ''' Approval by the assignee must open no window, store state 7 with signer and signature, and
    ''' queue one mail quoting the signer; voyage 1001 keeps consignee "2", unlike approval by user
    ''' 10 in ReglasTests.
    ''' </summary>
    <Fact>
    Public Sub AprobarFirmaYApruebaElDocumento()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("20", "1")
        Pulsa(forma.BarraSuperior1.tlbarBtnAprobar)
        Assert.Empty(Mensajes)
        Assert.Equal("Aprobado", forma.txtEstado.Text)
        Dim documento As ClsDocumento = Guardado(1)
        Assert.Equal("7", documento.estado_documento)
        Assert.Equal("Juan Pérez Soto", documento.firmante)
        Assert.NotEmpty(documento.firma)
        ' Mails are read straight from the working data file, because the service has no call that
        ' returns them; Single requires exactly one.
        Dim correo = XDocument.Load(WSEDIV2ControlEJBService.ArchivoDeDatos).Descendants("ClsCorreo").Single()
        Assert.Contains("Firmado digitalmente por: Juan Pérez Soto", correo.Element("mensaje").Value)
        Assert.Equal("2", New WSEDIV2ControlEJBService().OperacionObtieneViaje(1001)(0).consignataria)
    End Sub

    <Fact>
    Public Sub RechazarRechazaElDocumento()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("20", "1")
        Pulsa(forma.BarraSuperior1.tlbarBtnRechazar)
        Assert.Equal("Rechazado", forma.txtEstado.Text)
        Assert.Equal("8", Guardado(1).estado_documento)
    End Sub

    ''' <summary>
    ''' The document is approved in one window and printed from a fresh one; the report, found as
    ''' the only open FormaDeImpresion, must carry the data with berth and agency names in upper
    ''' case, plus the signature line.
    ''' </summary>
    <Fact>
    Public Sub ImprimirMuestraElReporteFirmado()
        DocumentoGuardado()
        Pulsa(Abre("20", "1").BarraSuperior1.tlbarBtnAprobar)
        Dim forma As cambioConsignacion = Abre("20", "1")
        Pulsa(forma.BarraSuperior1.tlbarBtnImpresion)
        Dim impresion As FormaDeImpresion = Application.OpenForms.OfType(Of FormaDeImpresion).Single()
        Dim reporte As String = impresion.CrystalReportViewer1.Controls(0).Text
        For Each texto As String In {"cliente: FRUTAS DEL GOLFO", "nombreBuque: MSC AURORA", "nombreMuelle: MUELLE DE CONTENEDORES", "navieraOrigen: AGENCIA MARÍTIMA DEL GOLFO", "navieraDestino: CONSIGNATARIA DEL PACÍFICO", "expedienteFirma: Firmado digitalmente por: Juan Pérez Soto"}
            Assert.Contains(texto, reporte)
        Next
    End Sub

    ''' <summary>
    ''' Incidencias as the third argument shows the history in one message: the creation entry
    ''' appears as the user's name, two spaces and its text, and the consignment entry follows.
    ''' </summary>
    <Fact>
    Public Sub IncidenciasMuestraLaHistoriaDelDocumento()
        DocumentoGuardado()
        Abre("20", "1", "Incidencias")
        Assert.Equal(1, Mensajes.Count)
        Assert.Contains("Juan Pérez Soto  Documento API-", Mensajes(0))
        Assert.Contains("Cambio de consignación registrado", Mensajes(0))
    End Sub

    ''' <summary>
    ''' Autoasignar must move the document from user 20 to user 10; the service's
    ''' DocumentoAsignacion refuses an unforced takeover of a document that another user holds, so
    ''' this needs forzar set.
    ''' </summary>
    <Fact>
    Public Sub AutoasignarTomaElDocumento()
        DocumentoGuardado()
        Abre("10", "1", "Autoasignar")
        Assert.Equal("10", Guardado(1).nidusuario_asignado)
    End Sub

    ''' <summary>
    ''' A parent form that only records whether ejecutarConsulta was called.
    ''' </summary>
    Private Class Consulta
        Inherits Form
        Public Consultado As Boolean

        Public Sub ejecutarConsulta()
            Consultado = True
        End Sub
    End Class

    <Fact>
    Public Sub CerrarCierraLaVentanaYAvisaAlPadre()
        Dim padre As New Consulta
        Dim forma As cambioConsignacion = Abre("20")
        ' Init receives padre as the parent, so closing the window must reach padre's
        ' ejecutarConsulta.
        forma.Init(enumEstadoDeDocumento.Vacio, enumTipoDocumento.enumesCambioConsignacion, enumRolesUsuario.Captura, 0, padre)
        Pulsa(forma.BarraSuperior1.tlbarBtnCerrar)
        Assert.False(forma.Visible)
        Assert.True(padre.Consultado)
    End Sub

End Class
