' Stand-in for the DevExpress UI library, which no package registry serves: the editors, each
' built on its WinForms counterpart, with only the members that the project's files use.
' A Properties object holds what a designer sets and passes on to its control what shows.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors.Controls
    Public Enum ButtonPredefines
        Combo
        Delete
        Ellipsis
        OK
    End Enum

    Public Enum BorderStyles
        [Default]
        UltraFlat
    End Enum

    Public Enum CheckStyles
        Standard
    End Enum

    Public Enum EditValueChangedFiringMode
        [Default]
        Buffered
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines
        Public Property Caption As String
        Public Property Tag As Object

        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub

        ''' <summary>
        ''' This stub drops width, enabled, visible, isLeft, the image, the shortcut, the
        ''' appearance, the tool tip and the super tip. The DevExpress EditorButton keeps each of
        ''' them as a property.
        ''' </summary>
        Public Sub New(kind As ButtonPredefines, caption As String, width As Integer, enabled As Boolean, visible As Boolean, isLeft As Boolean,
                       imageLocation As ImageLocation, image As Image, shortcut As KeyShortcut, appearance As AppearanceObject,
                       toolTip As String, tag As Object, superTip As Object, enableImageTransparency As Boolean)
            Me.Kind = kind
            Me.Caption = caption
            Me.Tag = tag
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Mask
    Public Enum MaskType
        None
        Numeric
    End Enum

    Public Class MaskProperties
        Public Property EditMask As String
        Public Property MaskType As MaskType
        Public Property UseMaskAsDisplayFormat As Boolean

        ''' <summary>Numeric takes digits, one decimal separator of the current culture and a leading minus.</summary>
        Friend Function Accepts(text As String) As Boolean
            ' This stub ignores EditMask and UseMaskAsDisplayFormat, so a Numeric mask accepts any
            ' number of digits with one separator. DevExpress limits and formats the input by the
            ' EditMask string.
            If MaskType <> MaskType.Numeric Then Return True
            Dim separator = Regex.Escape(Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            Return Regex.IsMatch(text, "^-?[0-9]*(" & separator & "[0-9]*)?$")
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>The settings of an editor; every change is passed on to the editor that owns them.</summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _owner As Control
        Private _readOnly As Boolean
        Public Property Name As String
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New()
            AddHandler Appearance.Changed, Sub() OnChanged()
        End Sub

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                OnChanged()
            End Set
        End Property

        Friend Property OwnerEdit As Control
            Get
                Return _owner
            End Get
            Set(value As Control)
                _owner = value
                OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            If _owner IsNot Nothing Then ApplyTo(_owner)
        End Sub

        Protected Overridable Sub ApplyTo(edit As Control)
            If Appearance.Options.UseFont AndAlso Appearance.Font IsNot Nothing Then edit.Font = Appearance.Font
            If TypeOf edit Is TextBoxBase Then DirectCast(edit, TextBoxBase).ReadOnly = _readOnly
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public ReadOnly Property Mask As New Mask.MaskProperties
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New List(Of EditorButton)
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    ''' <summary>MinValue and MaxValue both 0 mean no limits, as in the real editor.</summary>
    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private _min, _max As Decimal
        ''' <summary>
        ''' These two are only stored, and this stub raises no EditValueChanged event at all. In
        ''' Buffered mode, DevExpress delays that event by EditValueChangedDelay milliseconds.
        ''' </summary>
        Public Property EditValueChangedDelay As Integer
        Public Property EditValueChangedFiringMode As EditValueChangedFiringMode

        Public Property MinValue As Decimal
            Get
                Return _min
            End Get
            Set(value As Decimal)
                _min = value
                OnChanged()
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _max
            End Get
            Set(value As Decimal)
                _max = value
                OnChanged()
            End Set
        End Property

        Protected Overrides Sub ApplyTo(edit As Control)
            MyBase.ApplyTo(edit)
            Dim spin = TryCast(edit, NumericUpDown)
            If spin Is Nothing Then Return
            If _min = 0 AndAlso _max = 0 Then
                spin.Minimum = Decimal.MinValue
                spin.Maximum = Decimal.MaxValue
            Else
                spin.Minimum = _min
                spin.Maximum = _max
            End If
        End Sub
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private _caption As String
        Public Property CheckStyle As CheckStyles

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                OnChanged()
            End Set
        End Property

        Protected Overrides Sub ApplyTo(edit As Control)
            MyBase.ApplyTo(edit)
            edit.Text = _caption
            Dim check = TryCast(edit, CheckBox)
            If check IsNot Nothing Then check.AutoCheck = Not [ReadOnly]
        End Sub
    End Class

    Public Class TrackBarLabel
        Public Property Label As String
        Public Property Value As Integer
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Private _maximum As Integer = 10
        Private _tickFrequency As Integer = 1
        ''' <summary>
        ''' ShowLabels, ShowLabelsForHiddenTicks and Labels are not passed on to the TrackBar, so no
        ''' custom labels are drawn. The DevExpress track bar shows them.
        ''' </summary>
        Public Property ShowLabels As Boolean
        Public Property ShowLabelsForHiddenTicks As Boolean
        Public ReadOnly Property Labels As New List(Of TrackBarLabel)

        Public Property Maximum As Integer
            Get
                Return _maximum
            End Get
            Set(value As Integer)
                _maximum = value
                OnChanged()
            End Set
        End Property

        Public Property TickFrequency As Integer
            Get
                Return _tickFrequency
            End Get
            Set(value As Integer)
                _tickFrequency = value
                OnChanged()
            End Set
        End Property

        Protected Overrides Sub ApplyTo(edit As Control)
            MyBase.ApplyTo(edit)
            Dim bar = TryCast(edit, TrackBar)
            If bar Is Nothing Then Return
            bar.Maximum = _maximum
            bar.TickFrequency = _tickFrequency
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum ImageLocation
        MiddleCenter
    End Enum

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class XtraForm
        Inherits Form
    End Class

    Public Class XtraUserControl
        Inherits UserControl
    End Class

    Public Class XtraMessageBox
        ''' <summary>
        ''' This stub shows the plain WinForms MessageBox instead of the skinned DevExpress dialog.
        ''' </summary>
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
    End Class

    Public Class TextEdit
        Inherits TextBox
        Public ReadOnly Property Properties As New RepositoryItemTextEdit
        Public Property StyleController As Object

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub

        ''' <summary>A typed character that would break the mask is refused.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            ' Only typed characters go through the mask here, so pasted text is not checked.
            ' DevExpress masked editors also check pasted input.
            If Char.IsControl(e.KeyChar) Then Return
            e.Handled = e.Handled OrElse Not Properties.Mask.Accepts(Text.Remove(SelectionStart, SelectionLength).Insert(SelectionStart, e.KeyChar))
        End Sub

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing, "", value.ToString)
            End Set
        End Property
    End Class

    Public Class SpinEdit
        Inherits NumericUpDown
        Public ReadOnly Property Properties As New RepositoryItemSpinEdit
        Public Property StyleController As Object

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CDec(value)
            End Set
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public ReadOnly Property Properties As New RepositoryItemComboBox
        Public Property StyleController As Object

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub
    End Class

    ''' <summary>A combo box that lists the values entered last.</summary>
    Public Class MRUEdit
        Inherits ComboBoxEdit
    End Class

    Public Class TimeEdit
        Inherits DateTimePicker
        Public ReadOnly Property Properties As New RepositoryItemTimeEdit
        Public Property StyleController As Object

        Public Sub New()
            Format = DateTimePickerFormat.Time
            ShowUpDown = True
            Properties.OwnerEdit = Me
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CDate(value)
            End Set
        End Property
    End Class

    Public Class TrackBarControl
        Inherits TrackBar
        Public ReadOnly Property Properties As New RepositoryItemTrackBar
        Public Property StyleController As Object

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = CInt(value)
            End Set
        End Property
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Public ReadOnly Property Properties As New RepositoryItemCheckEdit
        Public Property StyleController As Object
        Public Property MenuManager As Object

        Public Sub New()
            Properties.OwnerEdit = Me
        End Sub
    End Class

    ''' <summary>A button that stays pressed until it is clicked again.</summary>
    Public Class CheckButton
        Inherits CheckBox
        Public Property StyleController As Object

        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object

        Public Sub New()
            AddHandler Appearance.Changed, Sub() If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub

        Public Property ButtonStyle As BorderStyles
            Get
                Return If(FlatStyle = FlatStyle.Flat, BorderStyles.UltraFlat, BorderStyles.Default)
            End Get
            Set(value As BorderStyles)
                FlatStyle = If(value = BorderStyles.UltraFlat, FlatStyle.Flat, FlatStyle.Standard)
            End Set
        End Property
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object

        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub

        ''' <summary>Vertical keeps the designer's width and grows only in height.</summary>
        Public Property AutoSizeMode As LabelAutoSizeMode
            Get
                Return If(AutoSize, LabelAutoSizeMode.Default, LabelAutoSizeMode.Vertical)
            End Get
            Set(value As LabelAutoSizeMode)
                AutoSize = value <> LabelAutoSizeMode.Vertical AndAlso value <> LabelAutoSizeMode.None
            End Set
        End Property
    End Class

    Public Class TileItem
        Public Property Name As String
        Public Property IsLarge As Boolean
        Public Property Tag As Object
    End Class

    Public Class TileGroup
        Public Property Name As String
        Public Property Text As String
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public ReadOnly Property Items As New Collection(Of TileItem)
    End Class

    Public Class TileControl
        Inherits Control
        ''' <summary>
        ''' This stub draws nothing, so ItemSize and the groups are kept but no tiles appear. The
        ''' DevExpress TileControl shows each group's items as tiles.
        ''' </summary>
        Public Property ItemSize As Integer = 120
        Public ReadOnly Property Groups As New Collection(Of TileGroup)
    End Class
End Namespace
