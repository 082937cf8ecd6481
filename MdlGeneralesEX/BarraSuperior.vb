''' <summary>The document windows' toolbar: a button for each document action, each raising its event.</summary>
Public Class BarraSuperior
    Inherits UserControl

    ''' <summary>
    ''' The events carry no arguments, so a host knows the action only by which event it handled;
    ''' each is raised only by the click handler of its button below.
    ''' </summary>
    Public Event ApiNuevo_Click()
    Public Event ApiGrabar_Click()
    Public Event ApiAprobar_Click()
    Public Event ApiRechazar_Click()
    Public Event ApiImpresion_Click()
    Public Event ApiAutoasignar_Click()
    Public Event ApiCopiarDocumento_Click()
    Public Event ApiDesHacer_Click()
    Public Event ApiIzq_Click()
    Public Event ApiDer_Click()
    Public Event ApiCerrar_Click()

    ''' <summary>
    ''' The buttons are public so that DefaultForm.habilitaBotonesPorEstado can set their Visible
    ''' directly; the string is the caption shown.
    ''' </summary>
    Public WithEvents tlbarBtnNuevo As New ToolStripButton("Nuevo")
    Public WithEvents tlbarBtnGrabar As New ToolStripButton("Grabar")
    Public WithEvents tlbarBtnAprobar As New ToolStripButton("Aprobar")
    Public WithEvents tlbarBtnRechazar As New ToolStripButton("Rechazar")
    Public WithEvents tlbarBtnImpresion As New ToolStripButton("Imprimir")
    Public WithEvents tlbarBtnAutoasignar As New ToolStripButton("Autoasignar")
    Public WithEvents tlbarBtnCopiar As New ToolStripButton("Copiar")
    Public WithEvents tlbarBtnDesHacer As New ToolStripButton("Deshacer")
    Public WithEvents tlbarBtnIzq As New ToolStripButton("<")
    Public WithEvents tlbarBtnDer As New ToolStripButton(">")
    Public WithEvents tlbarBtnCerrar As New ToolStripButton("Cerrar")

    Public Sub New()
        ' Fill makes the strip cover the whole control, whose own size the host sets (DefaultForm
        ' docks it at the top); with the grip hidden, no drag handle is drawn.
        Dim barra As New ToolStrip With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
        ' This array fixes the left-to-right order on the strip; a button that is declared but
        ' left out of it still has its handler wired but never appears.
        barra.Items.AddRange(New ToolStripItem() {tlbarBtnNuevo, tlbarBtnGrabar, tlbarBtnAprobar, tlbarBtnRechazar, tlbarBtnImpresion, tlbarBtnAutoasignar, tlbarBtnCopiar, tlbarBtnDesHacer, tlbarBtnIzq, tlbarBtnDer, tlbarBtnCerrar})
        Controls.Add(barra)
    End Sub

    ''' <summary>
    ''' Each handler only forwards its button's Click to the matching Api event; with no subscriber
    ''' the RaiseEvent does nothing.
    ''' </summary>
    Private Sub tlbarBtnNuevo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnNuevo.Click
        RaiseEvent ApiNuevo_Click()
    End Sub

    Private Sub tlbarBtnGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnGrabar.Click
        RaiseEvent ApiGrabar_Click()
    End Sub

    Private Sub tlbarBtnAprobar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnAprobar.Click
        RaiseEvent ApiAprobar_Click()
    End Sub

    Private Sub tlbarBtnRechazar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnRechazar.Click
        RaiseEvent ApiRechazar_Click()
    End Sub

    Private Sub tlbarBtnImpresion_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnImpresion.Click
        RaiseEvent ApiImpresion_Click()
    End Sub

    Private Sub tlbarBtnAutoasignar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnAutoasignar.Click
        RaiseEvent ApiAutoasignar_Click()
    End Sub

    ''' <summary>
    ''' The Copiar button raises ApiCopiarDocumento_Click, the one event whose name does not match
    ''' its button's.
    ''' </summary>
    Private Sub tlbarBtnCopiar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnCopiar.Click
        RaiseEvent ApiCopiarDocumento_Click()
    End Sub

    Private Sub tlbarBtnDesHacer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnDesHacer.Click
        RaiseEvent ApiDesHacer_Click()
    End Sub

    Private Sub tlbarBtnIzq_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnIzq.Click
        RaiseEvent ApiIzq_Click()
    End Sub

    Private Sub tlbarBtnDer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnDer.Click
        RaiseEvent ApiDer_Click()
    End Sub

    Private Sub tlbarBtnCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlbarBtnCerrar.Click
        RaiseEvent ApiCerrar_Click()
    End Sub
End Class
