' Stand-in for the Infragistics Windows Forms controls, which no registry here serves: only the
' types and members that the form's designer and code use, built on the Windows Forms controls.

Namespace Infragistics.Win

    Public Enum EmbeddableElementDisplayStyle
        [Default]
        Office2007
    End Enum

    Public Enum UIElementBorderStyle
        [Default]
        Solid
        Dotted
    End Enum

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum GradientStyle
        None
        Vertical
        Horizontal
    End Enum

    Public Enum GradientAlignment
        [Default]
        Element
    End Enum

    Public Enum TextTrimming
        None
        EllipsisCharacter
    End Enum

    Public Enum HeaderStyle
        [Default]
        XPThemed
    End Enum

    Public Enum ButtonDisplayStyle
        Always
        Never
    End Enum

    ''' <summary>The colours an element is drawn with; the control it is given to shows them.</summary>
    Public Class Appearance
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BackColorDisabled As Color
        Public Property ForeColor As Color
        Public Property BorderColor As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BackGradientAlignment As GradientAlignment
        Public Property TextTrimming As TextTrimming
        Public Property TextHAlignAsString As String

        ''' <summary>Paints the control; BackColorDisabled stands while the control is disabled.</summary>
        Friend Sub Aplicar(ByVal control As Control)
            If Not control.Enabled AndAlso Not BackColorDisabled.IsEmpty Then
                control.BackColor = BackColorDisabled
            ElseIf BackColor.IsEmpty Then
                control.ResetBackColor()
            Else
                control.BackColor = BackColor
            End If
            If Not ForeColor.IsEmpty Then control.ForeColor = ForeColor
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.Misc

    Public Enum GroupBoxViewStyle
        [Default]
        Office2003
    End Enum

    Public Class UltraGroupBox
        Inherits GroupBox
        Implements ISupportInitialize

        ''' <summary>
        ''' ViewStyle is only stored, so the box draws as a plain GroupBox, unlike Infragistics,
        ''' where the view style changes how the box is drawn.
        ''' </summary>
        Public Property ViewStyle As GroupBoxViewStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label

        Private mApariencia As Appearance

        Public Property Appearance As Appearance
            Get
                Return mApariencia
            End Get
            Set(ByVal value As Appearance)
                mApariencia = value
                ' The Appearance is applied once, on assignment, so later changes to its colours
                ' do not repaint the label, unlike Infragistics, where a control follows changes
                ' made to its Appearance.
                If value IsNot Nothing Then value.Aplicar(Me)
            End Set
        End Property
    End Class

    Public Class UltraButton
        Inherits Button

        ''' <summary>The caption is drawn unclipped, so that it shows on a button as small as the designer's 20 x 20.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPadding)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinEditors

    ''' <summary>A text box that takes an Appearance and a display style.</summary>
    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Private mApariencia As Appearance

        Public Property DisplayStyle As EmbeddableElementDisplayStyle

        Public Property Appearance As Appearance
            Get
                Return mApariencia
            End Get
            Set(ByVal value As Appearance)
                mApariencia = value
                If value IsNot Nothing Then value.Aplicar(Me)
            End Set
        End Property

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If mApariencia IsNot Nothing Then mApariencia.Aplicar(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A date editor: Value is Nothing or a Date and Text shows it through MaskInput ("{time}" the
    ''' culture's short time, otherwise its short date). Typed text that reads as a date sets Value.
    ''' </summary>
    Public Class UltraDateTimeEditor
        Inherits UltraTextEditor

        Private mValor As Object
        Private mMascara As String = ""
        Private mMostrando As Boolean

        Public Property DropDownButtonDisplayStyle As ButtonDisplayStyle
        Public Property SpinButtonDisplayStyle As ButtonDisplayStyle

        Public Property MaskInput As String
            Get
                Return mMascara
            End Get
            Set(ByVal value As String)
                mMascara = If(value, "")
                Me.Value = mValor
            End Set
        End Property

        Public Property DateTime As Date
            Get
                Return CDate(If(mValor, Date.Today))
            End Get
            Set(ByVal value As Date)
                Me.Value = value
            End Set
        End Property

        Public Property Value As Object
            Get
                Return mValor
            End Get
            Set(ByVal value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse value.ToString.Trim = "" Then
                    mValor = Nothing
                Else
                    mValor = CDate(value)
                End If
                mMostrando = True
                Text = If(mValor Is Nothing, "", CDate(mValor).ToString(Formato()))
                mMostrando = False
            End Set
        End Property

        Private Function Formato() As String
            With Globalization.CultureInfo.CurrentCulture.DateTimeFormat
                ' A mask holding both {date} and {time} shows only the time here, whereas
                ' Infragistics shows the date and the time.
                Return If(mMascara.Contains("{time}"), .ShortTimePattern, .ShortDatePattern)
            End With
        End Function

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Dim fecha As Date
            If Not mMostrando Then
                If Text.Trim = "" Then
                    mValor = Nothing
                ElseIf Date.TryParse(Text, fecha) Then
                    mValor = fecha
                End If
            End If
            MyBase.OnTextChanged(e)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinGrid

    Public Enum CellClickAction
        [Default]
        EditAndSelectText
    End Enum

    Public Enum HeaderClickAction
        [Default]
        SortMulti
    End Enum

    Public Enum ScrollBounds
        ScrollToLastItem
        ScrollToFill
    End Enum

    Public Enum ScrollStyle
        [Default]
        Immediate
    End Enum

    Public Enum ViewStyleBand
        Vertical
        OutlookGroupBy
    End Enum

    Public Class ColumnHeader
        Public Property VisiblePosition As Integer
    End Class

    Public Class UltraGridColumn
        Public ReadOnly Property Key As String
        Public ReadOnly Property Header As New ColumnHeader
        Public Property Hidden As Boolean
        Public Property Width As Integer

        Public Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class ColumnsCollection
        Inherits List(Of UltraGridColumn)

        Public Overloads Sub AddRange(ByVal columnas() As Object)
            For Each columna As UltraGridColumn In columnas
                Add(columna)
            Next
        End Sub
    End Class

    Public Class UltraGridBand
        Public ReadOnly Property Key As String
        Public ReadOnly Property Columns As New ColumnsCollection

        ''' <summary>
        ''' parentIndex is ignored, so bands are never linked as parent and child the way
        ''' Infragistics links them.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            Me.Key = key
        End Sub
    End Class

    Public Class GroupByBox
        Public Property Appearance As Appearance
        Public Property BandLabelAppearance As Appearance
        Public Property PromptAppearance As Appearance
        Public Property BorderStyle As UIElementBorderStyle
    End Class

    Public Class UltraGridOverride
        Public Property ActiveCellAppearance As Appearance
        Public Property ActiveRowAppearance As Appearance
        Public Property CardAreaAppearance As Appearance
        Public Property CellAppearance As Appearance
        Public Property GroupByRowAppearance As Appearance
        Public Property HeaderAppearance As Appearance
        Public Property RowAppearance As Appearance
        Public Property TemplateAddRowAppearance As Appearance
        Public Property BorderStyleCell As UIElementBorderStyle
        Public Property BorderStyleRow As UIElementBorderStyle
        Public Property CellClickAction As CellClickAction
        Public Property CellPadding As Integer
        Public Property HeaderClickAction As HeaderClickAction
        Public Property HeaderStyle As HeaderStyle
        Public Property RowSelectors As DefaultableBoolean
    End Class

    ''' <summary>How the drop-down lays out its bands: which columns show and how wide.</summary>
    Public Class UltraGridLayout
        ''' <summary>
        ''' These layout settings are only stored and never drawn, unlike the Infragistics grid,
        ''' which draws with them; DataBind reads only the bands' column widths and Hidden flags.
        ''' </summary>
        Public Property Appearance As Appearance
        Public ReadOnly Property BandsSerializer As New List(Of UltraGridBand)
        Public ReadOnly Property GroupByBox As New GroupByBox
        Public ReadOnly Property Override As New UltraGridOverride
        Public Property BorderStyle As UIElementBorderStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property MaxColScrollRegions As Integer
        Public Property MaxRowScrollRegions As Integer
        Public Property ScrollBounds As ScrollBounds
        Public Property ScrollStyle As ScrollStyle
        Public Property ViewStyleBand As ViewStyleBand
    End Class

    ''' <summary>
    ''' A combo over the DataMember table of its DataSource: DisplayMember shows, ValueMember stands
    ''' behind Value. With LimitToList the text is always one of the rows; ReadOnly blocks the user.
    ''' </summary>
    Public Class UltraCombo
        Inherits ComboBox
        Implements ISupportInitialize

        Private mFijando As Boolean

        Public Property DataMember As String
        Public Shadows Property DataSource As Object
        Public Property CharacterCasing As CharacterCasing
        Public Property DisplayStyle As EmbeddableElementDisplayStyle
        Public Property LimitToList As Boolean
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property DisplayLayout As New UltraGridLayout

        ''' <summary>
        ''' Binds to the DataMember table with a position of its own (combos on the same table choose apart),
        ''' leaves no row chosen and sizes the list to the visible columns.
        ''' </summary>
        Public Sub DataBind()
            Dim tabla As Object = DataSource
            If TypeOf DataSource Is DataSet Then tabla = CType(DataSource, DataSet).Tables(DataMember)
            If MyBase.DataSource IsNot tabla Then
                BindingContext = New BindingContext()
                MyBase.DataSource = tabla
            End If
            Value = Nothing
            For Each banda In DisplayLayout.BandsSerializer.FindAll(Function(b) b.Key = DataMember)
                DropDownWidth = Math.Max(Width, banda.Columns.FindAll(Function(c) Not c.Hidden).Sum(Function(c) c.Width))
            Next
        End Sub

        Public Property Value As Object
            Get
                Return If(SelectedIndex < 0, Nothing, SelectedValue)
            End Get
            Set(ByVal value As Object)
                Dim indice As Integer = -1
                For i As Integer = 0 To Items.Count - 1
                    If value IsNot Nothing AndAlso CStr(FilterItemOnProperty(Items(i), ValueMember)) = CStr(value) Then indice = i
                Next
                Selecciona(indice, "")
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If mFijando Then
                    MyBase.Text = value
                Else
                    Selecciona(FindStringExact(If(value, "")), If(LimitToList, "", value))
                End If
            End Set
        End Property

        Private Sub Selecciona(ByVal indice As Integer, ByVal textoSinFila As String)
            mFijando = True
            SelectedIndex = indice
            If indice < 0 Then MyBase.Text = textoSinFila
            mFijando = False
        End Sub

        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If LimitToList Then Text = MyBase.Text
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            e.SuppressKeyPress = [ReadOnly]
            e.Handled = [ReadOnly]
            If Not [ReadOnly] Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            e.Handled = [ReadOnly]
            If Not [ReadOnly] Then MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            If Not [ReadOnly] Then MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            If [ReadOnly] Then BeginInvoke(New MethodInvoker(Sub() DroppedDown = False))
            MyBase.OnDropDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
