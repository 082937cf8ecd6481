<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class cambioConsignacion
    Inherits MdlGeneralesEX.DefaultForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("NAVIERAS", -1)
        Dim UltraGridBand3 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("NAVIERAS", -1)
        Dim UltraGridBand2 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("MUELLES", -1)
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn2 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NAVIERA")
        Dim UltraGridColumn1 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NOM_NAVIERA")
        Dim UltraGridColumn3 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SIP_NAVIERA")
        Dim UltraGridColumn20 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NAVIERA")
        Dim UltraGridColumn21 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NOM_NAVIERA")
        Dim UltraGridColumn22 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("SIP_NAVIERA")
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraGridColumn12 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MUELLE")
        Dim UltraGridColumn13 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("NOMBRE")
        Dim UltraGridColumn14 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("LONGITUD")
        Dim UltraGridColumn4 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("PROFUNDIDAD")
        Dim UltraGridColumn5 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("AREA")
        Dim UltraGridColumn6 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EXCENTOATRAQUE")
        Dim UltraGridColumn7 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EXCENTOCABOTAJE")
        Dim UltraGridColumn8 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EXCENTOPUERTO")
        Dim UltraGridColumn9 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("EXCENTODESC")
        Dim UltraGridColumn10 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("OBS")
        Dim UltraGridColumn11 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("MUELLEREF")
        Dim UltraGridColumn15 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("STATUS")
        Dim UltraGridColumn16 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("TIPOMUELLE")
        Dim UltraGridColumn17 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("COORD")
        Dim UltraGridColumn18 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("INDICEMUELLE")
        Dim UltraGridColumn19 As Infragistics.Win.UltraWinGrid.UltraGridColumn = New Infragistics.Win.UltraWinGrid.UltraGridColumn("CBAJA")
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.grpEncabezado = New Infragistics.Win.Misc.UltraGroupBox
        Me.lstCodigos = New System.Windows.Forms.ListView
        Me.codigo = New System.Windows.Forms.ColumnHeader
        Me.dtpFechaDeCreacion = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.txtEstado = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel26 = New Infragistics.Win.Misc.UltraLabel
        Me.txtEmisor = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel27 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel28 = New Infragistics.Win.Misc.UltraLabel
        Me.txtCodigo = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel29 = New Infragistics.Win.Misc.UltraLabel
        Me.goupDetalle = New Infragistics.Win.Misc.UltraGroupBox
        Me.txtHoraEntrada = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.txtNavieraDestino = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.DS_Auxiliar = New Global.CambioConsignacion.DS_Auxiliar
        Me.UltraLabel9 = New Infragistics.Win.Misc.UltraLabel
        Me.txtNavieraOrigen = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.txtMuelles = New Infragistics.Win.UltraWinGrid.UltraCombo
        Me.buscaPatente = New Infragistics.Win.Misc.UltraButton
        Me.txtFechaEntrega = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.txtCliente = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel2 = New Infragistics.Win.Misc.UltraLabel
        Me.txtBuque = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.txtViaje = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.UltraLabel8 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel7 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel6 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel5 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraLabel3 = New Infragistics.Win.Misc.UltraLabel
        Me.DSAuxiliarBindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DSAuxiliarBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DSAuxiliarBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.DSAuxiliarBindingSource3 = New System.Windows.Forms.BindingSource(Me.components)
        CType(Me.errorProviderForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpEncabezado, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEncabezado.SuspendLayout()
        CType(Me.dtpFechaDeCreacion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEstado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmisor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCodigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.goupDetalle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.goupDetalle.SuspendLayout()
        CType(Me.txtHoraEntrada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNavieraDestino, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DS_Auxiliar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNavieraOrigen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMuelles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFechaEntrega, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCliente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBuque, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtViaje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSAuxiliarBindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSAuxiliarBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSAuxiliarBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DSAuxiliarBindingSource3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarraSuperior1
        '
        Me.BarraSuperior1.Size = New System.Drawing.Size(468, 42)
        '
        'grpEncabezado
        '
        Me.grpEncabezado.Controls.Add(Me.lstCodigos)
        Me.grpEncabezado.Controls.Add(Me.dtpFechaDeCreacion)
        Me.grpEncabezado.Controls.Add(Me.txtEstado)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel26)
        Me.grpEncabezado.Controls.Add(Me.txtEmisor)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel27)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel28)
        Me.grpEncabezado.Controls.Add(Me.txtCodigo)
        Me.grpEncabezado.Controls.Add(Me.UltraLabel29)
        Me.grpEncabezado.Location = New System.Drawing.Point(5, 46)
        Me.grpEncabezado.Name = "grpEncabezado"
        Me.grpEncabezado.Size = New System.Drawing.Size(459, 70)
        Me.grpEncabezado.TabIndex = 36
        Me.grpEncabezado.Text = "Encabezado del Documento"
        '
        'lstCodigos
        '
        Me.lstCodigos.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.codigo})
        Me.lstCodigos.Location = New System.Drawing.Point(183, 20)
        Me.lstCodigos.Name = "lstCodigos"
        Me.lstCodigos.Size = New System.Drawing.Size(45, 22)
        Me.lstCodigos.TabIndex = 26
        Me.lstCodigos.UseCompatibleStateImageBehavior = False
        Me.lstCodigos.Visible = False
        '
        'dtpFechaDeCreacion
        '
        Appearance1.BackColorDisabled = System.Drawing.Color.White
        Me.dtpFechaDeCreacion.Appearance = Appearance1
        Me.dtpFechaDeCreacion.DateTime = New Date(2009, 8, 18, 0, 0, 0, 0)
        Me.dtpFechaDeCreacion.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.dtpFechaDeCreacion.Enabled = False
        Me.dtpFechaDeCreacion.Location = New System.Drawing.Point(315, 18)
        Me.dtpFechaDeCreacion.Name = "dtpFechaDeCreacion"
        Me.dtpFechaDeCreacion.ReadOnly = True
        Me.dtpFechaDeCreacion.Size = New System.Drawing.Size(136, 21)
        Me.dtpFechaDeCreacion.TabIndex = 2
        Me.dtpFechaDeCreacion.Value = New Date(2009, 8, 18, 0, 0, 0, 0)
        '
        'txtEstado
        '
        Appearance13.BackColorDisabled = System.Drawing.Color.White
        Me.txtEstado.Appearance = Appearance13
        Me.txtEstado.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEstado.Enabled = False
        Me.txtEstado.Location = New System.Drawing.Point(45, 45)
        Me.txtEstado.Name = "txtEstado"
        Me.txtEstado.ReadOnly = True
        Me.txtEstado.Size = New System.Drawing.Size(183, 21)
        Me.txtEstado.TabIndex = 0
        Me.txtEstado.Text = "Elaboracion"
        '
        'UltraLabel26
        '
        Me.UltraLabel26.Location = New System.Drawing.Point(5, 50)
        Me.UltraLabel26.Name = "UltraLabel26"
        Me.UltraLabel26.Size = New System.Drawing.Size(52, 16)
        Me.UltraLabel26.TabIndex = 7
        Me.UltraLabel26.Text = "Estado"
        '
        'txtEmisor
        '
        Appearance25.BackColorDisabled = System.Drawing.Color.White
        Me.txtEmisor.Appearance = Appearance25
        Me.txtEmisor.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtEmisor.Enabled = False
        Me.txtEmisor.Location = New System.Drawing.Point(271, 43)
        Me.txtEmisor.Name = "txtEmisor"
        Me.txtEmisor.ReadOnly = True
        Me.txtEmisor.Size = New System.Drawing.Size(182, 21)
        Me.txtEmisor.TabIndex = 4
        Me.txtEmisor.Text = "Juan Pérez"
        '
        'UltraLabel27
        '
        Me.UltraLabel27.Location = New System.Drawing.Point(234, 48)
        Me.UltraLabel27.Name = "UltraLabel27"
        Me.UltraLabel27.Size = New System.Drawing.Size(100, 16)
        Me.UltraLabel27.TabIndex = 5
        Me.UltraLabel27.Text = "Emisor"
        '
        'UltraLabel28
        '
        Me.UltraLabel28.Location = New System.Drawing.Point(234, 23)
        Me.UltraLabel28.Name = "UltraLabel28"
        Me.UltraLabel28.Size = New System.Drawing.Size(89, 25)
        Me.UltraLabel28.TabIndex = 2
        Me.UltraLabel28.Text = "Fecha Creacion"
        '
        'txtCodigo
        '
        Appearance27.BackColorDisabled = System.Drawing.Color.White
        Me.txtCodigo.Appearance = Appearance27
        Me.txtCodigo.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtCodigo.Enabled = False
        Me.txtCodigo.Location = New System.Drawing.Point(45, 20)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.ReadOnly = True
        Me.txtCodigo.Size = New System.Drawing.Size(183, 21)
        Me.txtCodigo.TabIndex = 1
        Me.txtCodigo.Text = "API-120208-0001"
        '
        'UltraLabel29
        '
        Me.UltraLabel29.Location = New System.Drawing.Point(4, 25)
        Me.UltraLabel29.Name = "UltraLabel29"
        Me.UltraLabel29.Size = New System.Drawing.Size(53, 25)
        Me.UltraLabel29.TabIndex = 0
        Me.UltraLabel29.Text = "Codigo"
        '
        'goupDetalle
        '
        Me.goupDetalle.Controls.Add(Me.txtHoraEntrada)
        Me.goupDetalle.Controls.Add(Me.txtNavieraDestino)
        Me.goupDetalle.Controls.Add(Me.UltraLabel9)
        Me.goupDetalle.Controls.Add(Me.txtNavieraOrigen)
        Me.goupDetalle.Controls.Add(Me.UltraLabel1)
        Me.goupDetalle.Controls.Add(Me.txtMuelles)
        Me.goupDetalle.Controls.Add(Me.buscaPatente)
        Me.goupDetalle.Controls.Add(Me.txtFechaEntrega)
        Me.goupDetalle.Controls.Add(Me.txtCliente)
        Me.goupDetalle.Controls.Add(Me.UltraLabel2)
        Me.goupDetalle.Controls.Add(Me.txtBuque)
        Me.goupDetalle.Controls.Add(Me.txtViaje)
        Me.goupDetalle.Controls.Add(Me.UltraLabel8)
        Me.goupDetalle.Controls.Add(Me.UltraLabel7)
        Me.goupDetalle.Controls.Add(Me.UltraLabel6)
        Me.goupDetalle.Controls.Add(Me.UltraLabel5)
        Me.goupDetalle.Controls.Add(Me.UltraLabel3)
        Me.goupDetalle.Location = New System.Drawing.Point(5, 122)
        Me.goupDetalle.Name = "goupDetalle"
        Me.goupDetalle.Size = New System.Drawing.Size(459, 208)
        Me.goupDetalle.TabIndex = 86
        Me.goupDetalle.Text = "Detalle"
        Me.goupDetalle.ViewStyle = Infragistics.Win.Misc.GroupBoxViewStyle.Office2003
        '
        'txtHoraEntrada
        '
        Me.txtHoraEntrada.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtHoraEntrada.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.txtHoraEntrada.Location = New System.Drawing.Point(284, 167)
        Me.txtHoraEntrada.MaskInput = "{time}"
        Me.txtHoraEntrada.Name = "txtHoraEntrada"
        Me.txtHoraEntrada.Size = New System.Drawing.Size(81, 21)
        Me.txtHoraEntrada.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        Me.txtHoraEntrada.TabIndex = 9
        Me.txtHoraEntrada.Value = Nothing
        '
        'txtNavieraDestino
        '
        Me.txtNavieraDestino.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtNavieraDestino.DataMember = "NAVIERAS"
        Me.txtNavieraDestino.DataSource = Me.DS_Auxiliar
        Appearance2.BackColor = System.Drawing.SystemColors.Window
        Appearance2.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtNavieraDestino.DisplayLayout.Appearance = Appearance2
        UltraGridColumn2.Header.VisiblePosition = 0
        UltraGridColumn2.Hidden = True
        UltraGridColumn1.Header.VisiblePosition = 1
        UltraGridColumn1.Width = 320
        UltraGridColumn3.Header.VisiblePosition = 2
        UltraGridColumn3.Hidden = True
        UltraGridBand1.Columns.AddRange(New Object() {UltraGridColumn2, UltraGridColumn1, UltraGridColumn3})
        Me.txtNavieraDestino.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.txtNavieraDestino.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.txtNavieraDestino.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance48.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance48.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance48.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance48.BorderColor = System.Drawing.SystemColors.Window
        Me.txtNavieraDestino.DisplayLayout.GroupByBox.Appearance = Appearance48
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtNavieraDestino.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.txtNavieraDestino.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance22.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance22.BackColor2 = System.Drawing.SystemColors.Control
        Appearance22.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance22.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtNavieraDestino.DisplayLayout.GroupByBox.PromptAppearance = Appearance22
        Me.txtNavieraDestino.DisplayLayout.MaxColScrollRegions = 1
        Me.txtNavieraDestino.DisplayLayout.MaxRowScrollRegions = 1
        Appearance23.BackColor = System.Drawing.SystemColors.Window
        Appearance23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNavieraDestino.DisplayLayout.Override.ActiveCellAppearance = Appearance23
        Appearance26.BackColor = System.Drawing.SystemColors.Highlight
        Appearance26.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.txtNavieraDestino.DisplayLayout.Override.ActiveRowAppearance = Appearance26
        Me.txtNavieraDestino.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.txtNavieraDestino.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance3.BackColor = System.Drawing.SystemColors.Window
        Me.txtNavieraDestino.DisplayLayout.Override.CardAreaAppearance = Appearance3
        Appearance15.BorderColor = System.Drawing.Color.Silver
        Appearance15.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.txtNavieraDestino.DisplayLayout.Override.CellAppearance = Appearance15
        Me.txtNavieraDestino.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.txtNavieraDestino.DisplayLayout.Override.CellPadding = 0
        Appearance29.BackColor = System.Drawing.SystemColors.Control
        Appearance29.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance29.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance29.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance29.BorderColor = System.Drawing.SystemColors.Window
        Me.txtNavieraDestino.DisplayLayout.Override.GroupByRowAppearance = Appearance29
        Appearance4.TextHAlignAsString = "Left"
        Me.txtNavieraDestino.DisplayLayout.Override.HeaderAppearance = Appearance4
        Me.txtNavieraDestino.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.txtNavieraDestino.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance5.BackColor = System.Drawing.SystemColors.Window
        Appearance5.BorderColor = System.Drawing.Color.Silver
        Me.txtNavieraDestino.DisplayLayout.Override.RowAppearance = Appearance5
        Me.txtNavieraDestino.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtNavieraDestino.DisplayLayout.Override.TemplateAddRowAppearance = Appearance6
        Me.txtNavieraDestino.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.txtNavieraDestino.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.txtNavieraDestino.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.txtNavieraDestino.DisplayMember = "NOM_NAVIERA"
        Me.txtNavieraDestino.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtNavieraDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNavieraDestino.LimitToList = True
        Me.txtNavieraDestino.Location = New System.Drawing.Point(134, 139)
        Me.txtNavieraDestino.Name = "txtNavieraDestino"
        Me.txtNavieraDestino.Size = New System.Drawing.Size(289, 22)
        Me.txtNavieraDestino.TabIndex = 7
        Me.txtNavieraDestino.ValueMember = "NAVIERA"
        '
        'DS_Auxiliar
        '
        Me.DS_Auxiliar.DataSetName = "DS_Auxiliar"
        Me.DS_Auxiliar.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'UltraLabel9
        '
        Appearance7.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel9.Appearance = Appearance7
        Me.UltraLabel9.Location = New System.Drawing.Point(11, 143)
        Me.UltraLabel9.Name = "UltraLabel9"
        Me.UltraLabel9.Size = New System.Drawing.Size(128, 15)
        Me.UltraLabel9.TabIndex = 11
        Me.UltraLabel9.Text = "Se consigna el Buque a:"
        '
        'txtNavieraOrigen
        '
        Me.txtNavieraOrigen.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtNavieraOrigen.DataMember = "NAVIERAS"
        Me.txtNavieraOrigen.DataSource = Me.DS_Auxiliar
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtNavieraOrigen.DisplayLayout.Appearance = Appearance8
        UltraGridColumn20.Header.VisiblePosition = 0
        UltraGridColumn20.Hidden = True
        UltraGridColumn21.Header.VisiblePosition = 1
        UltraGridColumn21.Width = 331
        UltraGridColumn22.Header.VisiblePosition = 2
        UltraGridColumn22.Hidden = True
        UltraGridBand3.Columns.AddRange(New Object() {UltraGridColumn20, UltraGridColumn21, UltraGridColumn22})
        Me.txtNavieraOrigen.DisplayLayout.BandsSerializer.Add(UltraGridBand3)
        Me.txtNavieraOrigen.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.txtNavieraOrigen.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance24.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.txtNavieraOrigen.DisplayLayout.GroupByBox.Appearance = Appearance24
        Appearance14.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtNavieraOrigen.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance14
        Me.txtNavieraOrigen.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance9.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance9.BackColor2 = System.Drawing.SystemColors.Control
        Appearance9.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance9.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtNavieraOrigen.DisplayLayout.GroupByBox.PromptAppearance = Appearance9
        Me.txtNavieraOrigen.DisplayLayout.MaxColScrollRegions = 1
        Me.txtNavieraOrigen.DisplayLayout.MaxRowScrollRegions = 1
        Appearance35.BackColor = System.Drawing.SystemColors.Window
        Appearance35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtNavieraOrigen.DisplayLayout.Override.ActiveCellAppearance = Appearance35
        Appearance28.BackColor = System.Drawing.SystemColors.Highlight
        Appearance28.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.txtNavieraOrigen.DisplayLayout.Override.ActiveRowAppearance = Appearance28
        Me.txtNavieraOrigen.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.txtNavieraOrigen.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance46.BackColor = System.Drawing.SystemColors.Window
        Me.txtNavieraOrigen.DisplayLayout.Override.CardAreaAppearance = Appearance46
        Appearance30.BorderColor = System.Drawing.Color.Silver
        Appearance30.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.txtNavieraOrigen.DisplayLayout.Override.CellAppearance = Appearance30
        Me.txtNavieraOrigen.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.txtNavieraOrigen.DisplayLayout.Override.CellPadding = 0
        Appearance31.BackColor = System.Drawing.SystemColors.Control
        Appearance31.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance31.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance31.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance31.BorderColor = System.Drawing.SystemColors.Window
        Me.txtNavieraOrigen.DisplayLayout.Override.GroupByRowAppearance = Appearance31
        Appearance32.TextHAlignAsString = "Left"
        Me.txtNavieraOrigen.DisplayLayout.Override.HeaderAppearance = Appearance32
        Me.txtNavieraOrigen.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.txtNavieraOrigen.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance33.BackColor = System.Drawing.SystemColors.Window
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Me.txtNavieraOrigen.DisplayLayout.Override.RowAppearance = Appearance33
        Me.txtNavieraOrigen.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance34.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtNavieraOrigen.DisplayLayout.Override.TemplateAddRowAppearance = Appearance34
        Me.txtNavieraOrigen.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.txtNavieraOrigen.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.txtNavieraOrigen.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.txtNavieraOrigen.DisplayMember = "NOM_NAVIERA"
        Me.txtNavieraOrigen.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtNavieraOrigen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNavieraOrigen.LimitToList = True
        Me.txtNavieraOrigen.Location = New System.Drawing.Point(124, 83)
        Me.txtNavieraOrigen.Name = "txtNavieraOrigen"
        Me.txtNavieraOrigen.Size = New System.Drawing.Size(299, 22)
        Me.txtNavieraOrigen.TabIndex = 5
        Me.txtNavieraOrigen.ValueMember = "NAVIERA"
        '
        'UltraLabel1
        '
        Appearance10.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel1.Appearance = Appearance10
        Me.UltraLabel1.Location = New System.Drawing.Point(12, 87)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(116, 21)
        Me.UltraLabel1.TabIndex = 9
        Me.UltraLabel1.Text = "Consignataria Actual :"
        '
        'txtMuelles
        '
        Me.txtMuelles.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.txtMuelles.DataMember = "MUELLES"
        Me.txtMuelles.DataSource = Me.DS_Auxiliar
        Appearance11.BackColor = System.Drawing.SystemColors.Window
        Appearance11.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.txtMuelles.DisplayLayout.Appearance = Appearance11
        UltraGridColumn12.Header.VisiblePosition = 0
        UltraGridColumn12.Hidden = True
        UltraGridColumn13.Header.VisiblePosition = 1
        UltraGridColumn13.Width = 191
        UltraGridColumn14.Header.VisiblePosition = 2
        UltraGridColumn14.Hidden = True
        UltraGridColumn4.Header.VisiblePosition = 3
        UltraGridColumn4.Hidden = True
        UltraGridColumn5.Header.VisiblePosition = 4
        UltraGridColumn5.Hidden = True
        UltraGridColumn6.Header.VisiblePosition = 5
        UltraGridColumn6.Hidden = True
        UltraGridColumn7.Header.VisiblePosition = 6
        UltraGridColumn7.Hidden = True
        UltraGridColumn8.Header.VisiblePosition = 7
        UltraGridColumn8.Hidden = True
        UltraGridColumn9.Header.VisiblePosition = 8
        UltraGridColumn9.Hidden = True
        UltraGridColumn10.Header.VisiblePosition = 9
        UltraGridColumn10.Hidden = True
        UltraGridColumn11.Header.VisiblePosition = 10
        UltraGridColumn11.Hidden = True
        UltraGridColumn15.Header.VisiblePosition = 11
        UltraGridColumn15.Hidden = True
        UltraGridColumn16.Header.VisiblePosition = 12
        UltraGridColumn16.Hidden = True
        UltraGridColumn17.Header.VisiblePosition = 13
        UltraGridColumn17.Hidden = True
        UltraGridColumn18.Header.VisiblePosition = 14
        UltraGridColumn18.Hidden = True
        UltraGridColumn19.Header.VisiblePosition = 15
        UltraGridColumn19.Hidden = True
        UltraGridBand2.Columns.AddRange(New Object() {UltraGridColumn12, UltraGridColumn13, UltraGridColumn14, UltraGridColumn4, UltraGridColumn5, UltraGridColumn6, UltraGridColumn7, UltraGridColumn8, UltraGridColumn9, UltraGridColumn10, UltraGridColumn11, UltraGridColumn15, UltraGridColumn16, UltraGridColumn17, UltraGridColumn18, UltraGridColumn19})
        Me.txtMuelles.DisplayLayout.BandsSerializer.Add(UltraGridBand2)
        Me.txtMuelles.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.txtMuelles.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance45.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance45.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance45.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance45.BorderColor = System.Drawing.SystemColors.Window
        Me.txtMuelles.DisplayLayout.GroupByBox.Appearance = Appearance45
        Appearance36.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtMuelles.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance36
        Me.txtMuelles.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance47.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance47.BackColor2 = System.Drawing.SystemColors.Control
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance47.ForeColor = System.Drawing.SystemColors.GrayText
        Me.txtMuelles.DisplayLayout.GroupByBox.PromptAppearance = Appearance47
        Me.txtMuelles.DisplayLayout.MaxColScrollRegions = 1
        Me.txtMuelles.DisplayLayout.MaxRowScrollRegions = 1
        Appearance37.BackColor = System.Drawing.SystemColors.Window
        Appearance37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMuelles.DisplayLayout.Override.ActiveCellAppearance = Appearance37
        Appearance38.BackColor = System.Drawing.SystemColors.Highlight
        Appearance38.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.txtMuelles.DisplayLayout.Override.ActiveRowAppearance = Appearance38
        Me.txtMuelles.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.txtMuelles.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance39.BackColor = System.Drawing.SystemColors.Window
        Me.txtMuelles.DisplayLayout.Override.CardAreaAppearance = Appearance39
        Appearance40.BorderColor = System.Drawing.Color.Silver
        Appearance40.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.txtMuelles.DisplayLayout.Override.CellAppearance = Appearance40
        Me.txtMuelles.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.txtMuelles.DisplayLayout.Override.CellPadding = 0
        Appearance41.BackColor = System.Drawing.SystemColors.Control
        Appearance41.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance41.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance41.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance41.BorderColor = System.Drawing.SystemColors.Window
        Me.txtMuelles.DisplayLayout.Override.GroupByRowAppearance = Appearance41
        Appearance42.TextHAlignAsString = "Left"
        Me.txtMuelles.DisplayLayout.Override.HeaderAppearance = Appearance42
        Me.txtMuelles.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.txtMuelles.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.XPThemed
        Appearance43.BackColor = System.Drawing.SystemColors.Window
        Appearance43.BorderColor = System.Drawing.Color.Silver
        Me.txtMuelles.DisplayLayout.Override.RowAppearance = Appearance43
        Me.txtMuelles.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance44.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtMuelles.DisplayLayout.Override.TemplateAddRowAppearance = Appearance44
        Me.txtMuelles.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.txtMuelles.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.txtMuelles.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        Me.txtMuelles.DisplayMember = "NOMBRE"
        Me.txtMuelles.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtMuelles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMuelles.LimitToList = True
        Me.txtMuelles.Location = New System.Drawing.Point(253, 26)
        Me.txtMuelles.Name = "txtMuelles"
        Me.txtMuelles.Size = New System.Drawing.Size(170, 22)
        Me.txtMuelles.TabIndex = 3
        Me.txtMuelles.ValueMember = "MUELLE"
        '
        'buscaPatente
        '
        Me.buscaPatente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buscaPatente.Location = New System.Drawing.Point(148, 26)
        Me.buscaPatente.Name = "buscaPatente"
        Me.buscaPatente.Size = New System.Drawing.Size(20, 20)
        Me.buscaPatente.TabIndex = 2
        Me.buscaPatente.Text = "?"
        '
        'txtFechaEntrega
        '
        Me.txtFechaEntrega.DisplayStyle = Infragistics.Win.EmbeddableElementDisplayStyle.Office2007
        Me.txtFechaEntrega.Location = New System.Drawing.Point(98, 167)
        Me.txtFechaEntrega.MaskInput = "{LOC}dd/mm/yyyy"
        Me.txtFechaEntrega.Name = "txtFechaEntrega"
        Me.txtFechaEntrega.Size = New System.Drawing.Size(106, 21)
        Me.txtFechaEntrega.TabIndex = 8
        Me.txtFechaEntrega.Value = Nothing
        '
        'txtCliente
        '
        Me.txtCliente.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCliente.Location = New System.Drawing.Point(54, 112)
        Me.txtCliente.MaxLength = 99
        Me.txtCliente.Name = "txtCliente"
        Me.txtCliente.Size = New System.Drawing.Size(369, 21)
        Me.txtCliente.TabIndex = 6
        '
        'UltraLabel2
        '
        Appearance12.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel2.Appearance = Appearance12
        Me.UltraLabel2.Location = New System.Drawing.Point(13, 115)
        Me.UltraLabel2.Name = "UltraLabel2"
        Me.UltraLabel2.Size = New System.Drawing.Size(52, 17)
        Me.UltraLabel2.TabIndex = 2
        Me.UltraLabel2.Text = "Cliente:"
        '
        'txtBuque
        '
        Me.txtBuque.Location = New System.Drawing.Point(54, 56)
        Me.txtBuque.MaxLength = 99
        Me.txtBuque.Name = "txtBuque"
        Me.txtBuque.Size = New System.Drawing.Size(369, 21)
        Me.txtBuque.TabIndex = 4
        '
        'txtViaje
        '
        Me.txtViaje.Location = New System.Drawing.Point(54, 26)
        Me.txtViaje.Name = "txtViaje"
        Me.txtViaje.Size = New System.Drawing.Size(88, 21)
        Me.txtViaje.TabIndex = 1
        '
        'UltraLabel8
        '
        Appearance16.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel8.Appearance = Appearance16
        Me.UltraLabel8.Location = New System.Drawing.Point(12, 170)
        Me.UltraLabel8.Name = "UltraLabel8"
        Me.UltraLabel8.Size = New System.Drawing.Size(89, 17)
        Me.UltraLabel8.TabIndex = 8
        Me.UltraLabel8.Text = "Fecha Entrega:"
        '
        'UltraLabel7
        '
        Appearance17.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel7.Appearance = Appearance17
        Me.UltraLabel7.Location = New System.Drawing.Point(213, 29)
        Me.UltraLabel7.Name = "UltraLabel7"
        Me.UltraLabel7.Size = New System.Drawing.Size(41, 16)
        Me.UltraLabel7.TabIndex = 7
        Me.UltraLabel7.Text = "Muelle:"
        '
        'UltraLabel6
        '
        Appearance18.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel6.Appearance = Appearance18
        Me.UltraLabel6.Location = New System.Drawing.Point(12, 58)
        Me.UltraLabel6.Name = "UltraLabel6"
        Me.UltraLabel6.Size = New System.Drawing.Size(41, 16)
        Me.UltraLabel6.TabIndex = 6
        Me.UltraLabel6.Text = "Buque:"
        '
        'UltraLabel5
        '
        Appearance19.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel5.Appearance = Appearance19
        Me.UltraLabel5.Location = New System.Drawing.Point(13, 29)
        Me.UltraLabel5.Name = "UltraLabel5"
        Me.UltraLabel5.Size = New System.Drawing.Size(41, 16)
        Me.UltraLabel5.TabIndex = 5
        Me.UltraLabel5.Text = "Viaje:"
        '
        'UltraLabel3
        '
        Appearance20.BackColor = System.Drawing.Color.Transparent
        Me.UltraLabel3.Appearance = Appearance20
        Me.UltraLabel3.Location = New System.Drawing.Point(211, 171)
        Me.UltraLabel3.Name = "UltraLabel3"
        Me.UltraLabel3.Size = New System.Drawing.Size(89, 17)
        Me.UltraLabel3.TabIndex = 14
        Me.UltraLabel3.Text = "Hora Entrega:"
        '
        'DSAuxiliarBindingSource2
        '
        Me.DSAuxiliarBindingSource2.DataSource = Me.DS_Auxiliar
        Me.DSAuxiliarBindingSource2.Position = 0
        '
        'DSAuxiliarBindingSource1
        '
        Me.DSAuxiliarBindingSource1.DataSource = Me.DS_Auxiliar
        Me.DSAuxiliarBindingSource1.Position = 0
        '
        'DSAuxiliarBindingSource
        '
        Me.DSAuxiliarBindingSource.DataSource = Me.DS_Auxiliar
        Me.DSAuxiliarBindingSource.Position = 0
        '
        'DSAuxiliarBindingSource3
        '
        Me.DSAuxiliarBindingSource3.DataSource = Me.DS_Auxiliar
        Me.DSAuxiliarBindingSource3.Position = 0
        '
        'cambioConsignacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(468, 336)
        Me.Controls.Add(Me.grpEncabezado)
        Me.Controls.Add(Me.goupDetalle)
        Me.Name = "cambioConsignacion"
        Me.Text = "Cambio Consignacion"
        Me.Controls.SetChildIndex(Me.goupDetalle, 0)
        Me.Controls.SetChildIndex(Me.grpEncabezado, 0)
        Me.Controls.SetChildIndex(Me.BarraSuperior1, 0)
        CType(Me.errorProviderForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpEncabezado, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEncabezado.ResumeLayout(False)
        Me.grpEncabezado.PerformLayout()
        CType(Me.dtpFechaDeCreacion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEstado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmisor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCodigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.goupDetalle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.goupDetalle.ResumeLayout(False)
        Me.goupDetalle.PerformLayout()
        CType(Me.txtHoraEntrada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNavieraDestino, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DS_Auxiliar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNavieraOrigen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMuelles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFechaEntrega, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCliente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBuque, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtViaje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSAuxiliarBindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSAuxiliarBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSAuxiliarBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DSAuxiliarBindingSource3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpEncabezado As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents lstCodigos As System.Windows.Forms.ListView
    Friend WithEvents codigo As System.Windows.Forms.ColumnHeader
    Friend WithEvents dtpFechaDeCreacion As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtEstado As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel26 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtEmisor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel27 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel28 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtCodigo As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel29 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents DSAuxiliarBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DS_Auxiliar As Global.CambioConsignacion.DS_Auxiliar
    Friend WithEvents goupDetalle As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents UltraLabel2 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtViaje As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtCliente As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents UltraLabel8 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel7 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel6 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel5 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtFechaEntrega As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents txtBuque As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents buscaPatente As Infragistics.Win.Misc.UltraButton
    Friend WithEvents txtMuelles As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents DSAuxiliarBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents DSAuxiliarBindingSource2 As System.Windows.Forms.BindingSource
    Friend WithEvents DSAuxiliarBindingSource3 As System.Windows.Forms.BindingSource
    Friend WithEvents txtNavieraOrigen As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtNavieraDestino As Infragistics.Win.UltraWinGrid.UltraCombo
    Friend WithEvents UltraLabel9 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents UltraLabel3 As Infragistics.Win.Misc.UltraLabel
    Friend WithEvents txtHoraEntrada As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor

End Class
