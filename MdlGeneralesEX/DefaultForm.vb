''' <summary>The base of the document windows: the toolbar, the error provider and the buttons each state allows.</summary>
Public Class DefaultForm
    Inherits Form

    Public WithEvents BarraSuperior1 As New BarraSuperior With {.Dock = DockStyle.Top}
    Public errorProviderForm As New ErrorProvider
    Public Property pTipoRolDocumento As enumRolesUsuario

    Public Sub New()
        errorProviderForm.ContainerControl = Me
        Controls.Add(BarraSuperior1)
    End Sub

    ''' <summary>
    ''' Nuevo and Cerrar always; Grabar in Nuevo, ValidadoParaFirmar and Revision; Aprobar and Rechazar
    ''' in ValidadoParaFirmar and Revision; these three only for a user holding the role. Imprimir once
    ''' the document has an id. The buttons the document windows leave without an action stay hidden.
    ''' </summary>
    Public Sub habilitaBotonesPorEstado(ByVal estado As enumEstadoDeDocumento, ByVal rol As enumRolesUsuario, ByVal tipo As enumTipoDocumento, ByVal documento As WSEDIV2ControlEJB.ClsDocumento)
        Dim blnEdicion As Boolean = tieneElRolUsuario(rol).Equals(PAR_ControlMensajes.RespuestaCorrecta)
        Dim blnEnRevision As Boolean = estado = enumEstadoDeDocumento.ValidadoParaFirmar OrElse estado = enumEstadoDeDocumento.Revision
        With BarraSuperior1
            .tlbarBtnNuevo.Visible = True
            .tlbarBtnCerrar.Visible = True
            .tlbarBtnGrabar.Visible = blnEdicion AndAlso (blnEnRevision OrElse estado = enumEstadoDeDocumento.Nuevo)
            .tlbarBtnAprobar.Visible = blnEdicion AndAlso blnEnRevision
            .tlbarBtnRechazar.Visible = blnEdicion AndAlso blnEnRevision
            .tlbarBtnImpresion.Visible = documento IsNot Nothing AndAlso Not String.IsNullOrEmpty(documento.nid)
            For Each boton As ToolStripButton In {.tlbarBtnAutoasignar, .tlbarBtnCopiar, .tlbarBtnDesHacer, .tlbarBtnIzq, .tlbarBtnDer}
                boton.Visible = False
            Next
        End With
    End Sub

    Public Sub Salir()
        Close()
    End Sub
End Class
