''' <summary>
''' Picks one arrival notice: ShowDialog fills the list from the service, each row's Tag holding its
''' notice, and returns the first selected row's notice only after OK closed the dialog, Nothing
''' otherwise.
''' </summary>
Public Class Dialog1

    ''' <summary>Lists the arrival notices; returns the one picked, or Nothing on Cancel or when none is picked.</summary>
    Public Shadows Function ShowDialog() As WSEDIV2ControlEJB.ClsAvisoArribo
        For Each aviso As WSEDIV2ControlEJB.ClsAvisoArribo In WS_WSEDIV2ControlEJB.AvisosArriboConsulta()
            lstAvisos.Items.Add(New ListViewItem(New String() {aviso.nidviaje, aviso.nombreBuque}) With {.Tag = aviso})
        Next
        ' MyBase runs the form's own modal loop; because ShowDialog is Shadows, a caller holding
        ' this dialog through a Form reference gets Form's DialogResult and not a notice.
        If MyBase.ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso lstAvisos.SelectedItems.Count > 0 Then
            Return lstAvisos.SelectedItems(0).Tag
        End If
        Return Nothing
    End Function

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
