<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: the service's seed data, the form started as the program starts it, and
''' the modal windows closed from a WinForms timer with what each of them said.
''' </summary>
Friend Module Ayudante

    Public Mensajes As New List(Of String)

    ''' <summary>A program just started: the seed data again, no document, and the catalogs where the form reads them: the test host's folder.</summary>
    Sub DatosNuevos()
        gobjEJBDocumento = Nothing
        IO.File.Delete(WSEDIV2ControlEJBService.ArchivoDeDatos)
        Dim catalogos As String = IO.Path.Combine(Application.StartupPath, "catalogos")
        IO.Directory.CreateDirectory(catalogos)
        For Each archivo As String In IO.Directory.GetFiles(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalogos"))
            IO.File.Copy(archivo, IO.Path.Combine(catalogos, IO.Path.GetFileName(archivo)), True)
        Next
    End Sub

    ''' <summary>Runs the action; each modal window it opens is answered by eleccion, or else closed, and what it said is returned.</summary>
    Function Responde(ByVal accion As Action, Optional ByVal eleccion As Action(Of Form) = Nothing) As List(Of String)
        Dim textos As New List(Of String)
        Dim vistas As New HashSet(Of Form)
        Using reloj As New Timer With {.Interval = 50}
            AddHandler reloj.Tick, Sub()
                                       For Each ventana As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso vistas.Add(f)).ToList()
                                           Dim campo As Reflection.FieldInfo = ventana.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           textos.Add(If(campo Is Nothing, ventana.Text, CStr(campo.GetValue(ventana))))
                                           If eleccion Is Nothing Then ventana.Close() Else eleccion(ventana)
                                       Next
                                   End Sub
            reloj.Start()
            accion()
        End Using
        Return textos
    End Function

    ''' <summary>The window as the start opens it for these arguments, shown.</summary>
    Function Abre(ByVal ParamArray args() As String) As cambioConsignacion
        Dim forma As cambioConsignacion = Nothing
        Mensajes = Responde(Sub() forma = IniciaForma(args))
        forma.Show()
        Return forma
    End Function

    Sub Pulsa(ByVal boton As ToolStripButton)
        Mensajes = Responde(AddressOf boton.PerformClick)
    End Sub

    ''' <summary>The "?" search, answered with the arrival notice in that row (-1: OK with none picked; Nothing: Cancel).</summary>
    Sub EligeViaje(ByVal forma As cambioConsignacion, ByVal fila As Integer?)
        Mensajes = Responde(AddressOf forma.buscaPatente.PerformClick,
                            Sub(ventana)
                                Dim dialogo As Dialog1 = ventana
                                If fila Is Nothing Then dialogo.Cancel_Button.PerformClick() : Return
                                If fila >= 0 Then dialogo.lstAvisos.Items(fila.Value).Selected = True
                                dialogo.OK_Button.PerformClick()
                            End Sub)
    End Sub

    ''' <summary>What the agency user 20 saves: voyage 1001 picked, a client, agency "3" as the new one.</summary>
    Function DocumentoGuardado() As cambioConsignacion
        Dim forma As cambioConsignacion = Abre("20")
        Pulsa(forma.BarraSuperior1.tlbarBtnNuevo)
        EligeViaje(forma, 0)
        forma.txtCliente.Text = "FRUTAS DEL GOLFO"
        forma.txtNavieraDestino.Value = "3"
        Pulsa(forma.BarraSuperior1.tlbarBtnGrabar)
        Return forma
    End Function

    ''' <summary>The service's data without the record of that list whose first field is clave, as when it leaves the service while a window is open.</summary>
    Sub QuitaDelServicio(ByVal lista As String, ByVal clave As String)
        Dim archivo As String = WSEDIV2ControlEJBService.ArchivoDeDatos
        Dim datos As XDocument = XDocument.Load(If(IO.File.Exists(archivo), archivo, IO.Path.Combine(WSEDIV2ControlEJBService.Carpeta, "WSEDIV2ControlEJB.xml")))
        datos.Root.Element(lista).Elements().Single(Function(e) e.Elements().First().Value = clave).Remove()
        datos.Save(archivo)
    End Sub

    ''' <summary>The document as the service holds it.</summary>
    Function Guardado(ByVal nid As Integer) As ClsDocumento
        Dim cifrado As New ClsCifrado With {.PCifrado = Encriptado(PAR_ControlMensajes.CifradoDocumentoPlaneacion, nid)}
        Return New WSEDIV2ControlEJBService().DocumentoConsulta(nid, New ClsValidaUsuario, cifrado)
    End Function

    ''' <summary>The toolbar buttons offered, in order.</summary>
    Function Botones(ByVal forma As cambioConsignacion) As String
        Dim barra As ToolStrip = forma.BarraSuperior1.Controls(0)
        Return String.Join(",", barra.Items.Cast(Of ToolStripItem).Where(Function(b) b.Available).Select(Function(b) b.Text))
    End Function

End Module

''' <summary>Each test starts as the program does, on the seed data, and closes its windows at the end.</summary>
Public MustInherit Class PruebaDeVentana
    Implements IDisposable

    Protected Sub New()
        DatosNuevos()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each ventana As Form In Application.OpenForms.Cast(Of Form).ToList()
            ventana.Dispose()
        Next
    End Sub

End Class
