' Stand-in for the ComponentFactory.Krypton.Toolkit control library, which no registry serves:
' thin Windows Forms controls with only the types and members that this project's forms use.
' Palette, style and mode settings are kept but draw nothing of their own.

Public Enum PaletteMode
    Office2010Blue
    Office2010Silver
    Office2010Black
End Enum

Public Enum PaletteModeManager
    Office2010Blue
    Office2010Silver
    Office2010Black
End Enum

Public Enum LabelStyle
    NormalControl
    BoldControl
    ItalicControl
    NormalPanel
    BoldPanel
End Enum

Public Enum PaletteBackStyle
    FormCustom1
    GridBackgroundCustom1
End Enum

Public Enum PaletteBorderStyle
    GridDataCellList
End Enum

Public Enum HeaderStyle
    Calendar
End Enum

Public Enum ButtonEnabled
    [True]
    [False]
End Enum

''' <summary>
''' The Values of a control: its text (with any extra text after it), image and group caption,
''' shown on the control that owns them.
''' </summary>
Public Class ContentValues
    Private ReadOnly _owner As Control
    Private _text As String = ""
    Private _extraText As String = ""
    Private _image As Image

    Public Sub New(ByVal owner As Control)
        _owner = owner
    End Sub

    Public Property Text() As String
        Get
            Return _text
        End Get
        Set(ByVal value As String)
            _text = value
            _owner.Text = (_text & " " & _extraText).Trim()
        End Set
    End Property

    Public Property ExtraText() As String
        Get
            Return _extraText
        End Get
        Set(ByVal value As String)
            _extraText = value
            _owner.Text = (_text & " " & _extraText).Trim()
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _owner.Text
        End Get
        Set(ByVal value As String)
            _owner.Text = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return _image
        End Get
        Set(ByVal value As Image)
            _image = value
            If TypeOf _owner Is ButtonBase Then
                CType(_owner, ButtonBase).Image = value
                CType(_owner, ButtonBase).TextImageRelation = TextImageRelation.ImageBeforeText
            ElseIf TypeOf _owner Is Label Then
                CType(_owner, Label).Image = value
                CType(_owner, Label).ImageAlign = ContentAlignment.MiddleLeft
            End If
        End Set
    End Property
End Class

''' <summary>
''' The short text settings of a palette state. On StateCommon they apply to the owner; the
''' override states of a link label are only kept.
''' </summary>
Public Class PaletteText
    Private ReadOnly _owner As Control
    Private _font As Font
    Private _color1 As Color

    Public Sub New(ByVal owner As Control)
        _owner = owner
    End Sub

    Public Property Color2() As Color

    Public Property Font() As Font
        Get
            Return _font
        End Get
        Set(ByVal value As Font)
            _font = value
            If _owner IsNot Nothing Then _owner.Font = value
        End Set
    End Property

    Public Property Color1() As Color
        Get
            Return _color1
        End Get
        Set(ByVal value As Color)
            _color1 = value
            If _owner IsNot Nothing Then _owner.ForeColor = value
        End Set
    End Property
End Class

Public Class PaletteState
    Public ReadOnly Property ShortText() As PaletteText

    Public Sub New(ByVal owner As Control)
        ShortText = New PaletteText(owner)
    End Sub
End Class

Public Class KryptonLabel
    Inherits Label

    Public ReadOnly Property Values() As ContentValues
    Public ReadOnly Property StateCommon() As PaletteState
    Public Property LabelStyle() As LabelStyle
    Public Property PaletteMode() As PaletteMode

    Public Sub New()
        Values = New ContentValues(Me)
        StateCommon = New PaletteState(Me)
        AutoSize = True
        BackColor = Color.Transparent
    End Sub
End Class

Public Class KryptonLinkLabel
    Inherits LinkLabel

    Public ReadOnly Property Values() As ContentValues
    Public ReadOnly Property OverrideNotVisited() As New PaletteState(Nothing)
    Public ReadOnly Property OverridePressed() As New PaletteState(Nothing)
    Public ReadOnly Property OverrideVisited() As New PaletteState(Nothing)
    Public Property PaletteMode() As PaletteMode

    Public Sub New()
        Values = New ContentValues(Me)
        AutoSize = True
        BackColor = Color.Transparent
    End Sub
End Class

Public Class KryptonButton
    Inherits Button

    Public ReadOnly Property Values() As ContentValues
    Public Property PaletteMode() As PaletteMode

    Public Sub New()
        Values = New ContentValues(Me)
    End Sub
End Class

Public Class KryptonTextBox
    Inherits TextBox

    Public Property PaletteMode() As PaletteMode
End Class

Public Class KryptonCheckBox
    Inherits CheckBox

    Public ReadOnly Property Values() As ContentValues
    Public Property LabelStyle() As LabelStyle

    Public Sub New()
        Values = New ContentValues(Me)
        AutoSize = True
    End Sub
End Class

Public Class KryptonRadioButton
    Inherits RadioButton

    Public ReadOnly Property Values() As ContentValues
    Public Property LabelStyle() As LabelStyle
    Public Property PaletteMode() As PaletteMode

    Public Sub New()
        Values = New ContentValues(Me)
        AutoSize = True
    End Sub
End Class

''' <summary>
''' A group box whose child controls sit in its Panel; Values.Description is its caption.
''' </summary>
Public Class KryptonGroupBox
    Inherits GroupBox
    Implements ISupportInitialize

    Public ReadOnly Property Panel() As KryptonGroupPanel
    Public ReadOnly Property Values() As ContentValues
    Public Property CaptionStyle() As LabelStyle
    Public Property GroupBackStyle() As PaletteBackStyle
    Public Property GroupBorderStyle() As PaletteBorderStyle
    Public Property PaletteMode() As PaletteMode

    Public Sub New()
        Values = New ContentValues(Me)
        Panel = New KryptonGroupPanel()
        Panel.Dock = DockStyle.Fill
        Controls.Add(Panel)
    End Sub

    ' Mono drops the layout of a resize made while layout is suspended, so the panel is docked again.
    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        PerformLayout()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonGroupPanel
    Inherits Panel
    Implements ISupportInitialize

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

''' <summary>
''' A list box of KryptonListItem entries; ListBox is the list control itself.
''' </summary>
Public Class KryptonListBox
    Inherits ListBox

    Public Shadows Property BorderStyle() As PaletteBorderStyle
    Public Property PaletteMode() As PaletteMode

    Public ReadOnly Property ListBox() As ListBox
        Get
            Return Me
        End Get
    End Property
End Class

Public Class KryptonListItem
    Inherits Component

    Public Property ShortText() As String
    Public Property LongText() As String
    Public Property Image() As Image

    Public Overrides Function ToString() As String
        Return ShortText
    End Function
End Class

''' <summary>
''' A command whose Execute event is raised by the button specs that name it.
''' </summary>
Public Class KryptonCommand
    Inherits Component

    Public Property Text() As String = ""
    Public Property ImageSmall() As Image
    Public Event Execute As EventHandler

    Public Sub PerformExecute()
        RaiseEvent Execute(Me, EventArgs.Empty)
    End Sub
End Class

Public Class ButtonSpecAny
    Inherits Component

    Public Property Enabled() As ButtonEnabled
    Public Property KryptonCommand() As KryptonCommand
    Public Property UniqueName() As String

    Public Sub PerformClick()
        If KryptonCommand IsNot Nothing Then KryptonCommand.PerformExecute()
    End Sub
End Class

''' <summary>
''' A form whose ButtonSpecs become buttons in the top right corner of its header when it loads.
''' </summary>
Public Class KryptonForm
    Inherits Form

    Public ReadOnly Property ButtonSpecs() As New List(Of ButtonSpecAny)
    Public Property GroupBackStyle() As PaletteBackStyle
    Public Property HeaderStyle() As HeaderStyle
    Public Property PaletteMode() As PaletteMode

    ''' <summary>
    ''' Kept but not applied: the forms keep the sizes they were designed at, as on Windows,
    ''' instead of growing with Mono's larger default font.
    ''' </summary>
    Public Shadows Property AutoScaleMode() As AutoScaleMode

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Dim right As Integer = ClientSize.Width
        For Each spec As ButtonSpecAny In ButtonSpecs
            Dim button As New Button()
            Dim spec1 As ButtonSpecAny = spec
            button.AutoSize = True
            button.MinimumSize = New Size(24, 24)
            button.Enabled = spec.Enabled = ButtonEnabled.True
            If spec.KryptonCommand IsNot Nothing Then
                button.Text = spec.KryptonCommand.Text
                button.Image = spec.KryptonCommand.ImageSmall
            End If
            AddHandler button.Click, Sub() spec1.PerformClick()
            Controls.Add(button)
            right -= button.Width
            button.Location = New Point(right, 34)
            button.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            button.BringToFront()
        Next
        MyBase.OnLoad(e)
    End Sub
End Class

Public Class KryptonManager
    Inherits Component

    Public Property GlobalPaletteMode() As PaletteModeManager

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub
End Class

Public NotInheritable Class KryptonMessageBox
    Public Shared Function Show(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, buttons, icon)
    End Function
End Class

''' <summary>
''' Asks for one line of text; returns what the user typed, or "" when cancelled.
''' </summary>
Public NotInheritable Class KryptonInputBox
    Public Shared Function Show(ByVal prompt As String, ByVal caption As String) As String
        Using dialog As New Form(), input As New TextBox(), ok As New Button(), cancel As New Button()
            Dim label As New Label()
            dialog.Text = caption
            dialog.ClientSize = New Size(360, 100)
            dialog.FormBorderStyle = FormBorderStyle.FixedDialog
            dialog.StartPosition = FormStartPosition.CenterScreen
            label.SetBounds(10, 10, 340, 20)
            label.Text = prompt
            input.SetBounds(10, 35, 340, 20)
            ok.SetBounds(194, 68, 75, 23)
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            cancel.SetBounds(275, 68, 75, 23)
            cancel.Text = "Cancel"
            cancel.DialogResult = DialogResult.Cancel
            dialog.Controls.AddRange(New Control() {label, input, ok, cancel})
            dialog.AcceptButton = ok
            dialog.CancelButton = cancel
            If dialog.ShowDialog() = DialogResult.OK Then Return input.Text
            Return ""
        End Using
    End Function
End Class
