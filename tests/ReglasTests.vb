''' <summary>The rules the jobs rest on: field checks, permissions, capture, toolbar, assignment, approval and tokens.</summary>
Public Class ReglasTests
    Inherits PruebaDeVentana

    ''' <summary>
    ''' Saving a new document with nothing filled must show one warning, mark all six required
    ''' fields and store nothing; a second save with only the client missing must clear the voyage
    ''' mark but keep the client's.
    ''' </summary>
    <Fact>
    Public Sub GuardarMarcaLosCamposVaciosYNoGuarda()
        Dim forma As cambioConsignacion = Abre("20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        ' Mensajes holds the text of each modal window the click opened, so comparing it with a
        ' one-item array requires exactly this one message.
        Assert.Equal({"Debe llenar todos los campos "}, Mensajes)
        For Each campo As Control In {forma.txtViaje, forma.txtBuque, forma.txtMuelles, forma.txtNavieraOrigen, forma.txtCliente, forma.txtNavieraDestino}
            Assert.Equal("Verifique este campo", forma.errorProviderForm.GetError(campo))
        Next

        EligeViaje(forma, 0)
        forma.txtNavieraDestino.Value = "3"
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        Assert.Equal("", forma.errorProviderForm.GetError(forma.txtViaje))
        Assert.Equal("Verifique este campo", forma.errorProviderForm.GetError(forma.txtCliente))
        ' Guardado builds a valid token for id 1, so the ArgumentException comes from the service
        ' finding no document 1, which shows nothing was stored.
        Assert.Throws(Of ArgumentException)(Function() Guardado(1))
        Assert.Equal("Nuevo", forma.txtEstado.Text)
    End Sub

    ''' <summary>
    ''' User 10 is the API member here: Nuevo must be refused with one message, and the toolbar must
    ''' stay as it was on opening.
    ''' </summary>
    <Fact>
    Public Sub NuevoSeNiegaAMiembrosDeAPI()
        Dim forma As cambioConsignacion = Abre("10")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        Assert.Equal({"El Documento no debe ser creado por miembros de API"}, Mensajes)
        Assert.NotEqual("Nuevo", forma.txtEstado.Text)
        Assert.Equal("Nuevo,Cerrar", Botones(forma))
    End Sub

    ''' <summary>
    ''' With document 1 saved by user 20, users 30 and 10 must open it with capture locked, each
    ''' with its own toolbar; only user 20 gets the client field enabled, and the code field stays
    ''' locked.
    ''' </summary>
    <Fact>
    Public Sub LaCapturaSeCierraSinElRolYParaOtraEmpresa()
        DocumentoGuardado()
        Dim sinRol As cambioConsignacion = Abre("30", "1")
        Assert.False(sinRol.txtCliente.Enabled)
        Assert.Equal("Nuevo,Imprimir,Cerrar", Botones(sinRol))

        Dim otraEmpresa As cambioConsignacion = Abre("10", "1")
        Assert.False(otraEmpresa.txtCliente.Enabled)
        Assert.Equal("Nuevo,Grabar,Aprobar,Rechazar,Imprimir,Cerrar", Botones(otraEmpresa))

        Dim propia As cambioConsignacion = Abre("20", "1")
        Assert.True(propia.txtCliente.Enabled)
        Assert.False(propia.txtCodigo.Enabled)
    End Sub

    ''' <summary>
    ''' The toolbar is checked at each step: empty, new, saved (ValidadoParaFirmar) and approved;
    ''' forma is replaced by the new window that DocumentoGuardado opens.
    ''' </summary>
    <Fact>
    Public Sub LaBarraSigueAlEstado()
        Dim forma As cambioConsignacion = Abre("20")
        Assert.Equal("Nuevo,Cerrar", Botones(forma))
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        Assert.Equal("Nuevo,Grabar,Cerrar", Botones(forma))
        forma = DocumentoGuardado()
        Assert.Equal("Nuevo,Grabar,Aprobar,Rechazar,Imprimir,Cerrar", Botones(forma))
        Pulsa(forma.BarraSuperior1.tlbarBtnAprobar)
        Assert.Equal("Nuevo,Imprimir,Cerrar", Botones(forma))
    End Sub

    ''' <summary>
    ''' DocumentoGuardado leaves the document assigned to user 20, so user 10 opening it without
    ''' Autoasignar must be refused; state 5 and a null signature show the service data did not
    ''' change.
    ''' </summary>
    <Fact>
    Public Sub AprobarSeNiegaSiOtroUsuarioTieneElDocumento()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("10", "1")
        Pulsa(forma.BarraSuperior1.tlbarBtnAprobar)
        Assert.Equal({"El documento esta siendo operado por otro usuario"}, Mensajes)
        Assert.Equal("5", Guardado(1).estado_documento)
        Assert.Null(Guardado(1).firma)
    End Sub

    ''' <summary>
    ''' With Autoasignar, user 10 takes the document first, so approval goes through; the signer is
    ''' user 10's name, and voyage 1001's consignee becomes "3", the new agency that
    ''' DocumentoGuardado chose.
    ''' </summary>
    <Fact>
    Public Sub AprobarPorAPICambiaLaConsignacionDelViaje()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("10", "1", "Autoasignar")
        Pulsa(forma.BarraSuperior1.tlbarBtnAprobar)
        Assert.Equal("Aprobado", forma.txtEstado.Text)
        Assert.Equal("Ana López García", Guardado(1).firmante)
        Assert.Equal("3", New WSEDIV2ControlEJBService().OperacionObtieneViaje(1001)(0).consignataria)
    End Sub

    ''' <summary>
    ''' The update must fail once the document key holds the planning key's value, because the
    ''' service checks each call's token under that call's own setting; the stored client keeps its
    ''' first value.
    ''' </summary>
    <Fact>
    Public Sub CadaLlamadaConservaSuLlave()
        DocumentoGuardado()
        Dim forma As cambioConsignacion = Abre("20", "1")
        PAR_ControlMensajes.CifradoDocumento = PAR_ControlMensajes.CifradoDocumentoPlaneacion
        forma.txtCliente.Text = "GRANOS DEL NORTE"
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        Assert.Contains("Error en actualizacion de documento", Mensajes(0))
        Assert.Equal("FRUTAS DEL GOLFO", Guardado(1).cambioconsignacion.nomcte)
    End Sub

End Class
