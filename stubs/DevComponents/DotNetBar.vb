' Stand-in for DevComponents.DotNetBar, a commercial Windows Forms control library that no package
' registry serves: only the types and members that this program calls, shown with plain Windows Forms.
Imports System.ComponentModel

Namespace DevComponents.DotNetBar

    Public Enum eDotNetBarStyle
        StyleManagerControlled
    End Enum

    Public Enum eColorSchemePart
        BarBackground
        BarBackground2
        BarDockedBorder
        BarText
    End Enum

    Public Enum eBorderType
        None
        SingleLine
    End Enum

    <Flags()>
    Public Enum eBorderSide
        None = 0
        Bottom = 8
    End Enum

    Public Enum eCornerType
        Square
    End Enum

    Public Enum eOrientation
        Horizontal
        Vertical
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eBarType
        StatusBar
    End Enum

    Public Enum eItemAlignment
        Near
        Far
    End Enum

    Public Enum eMenuVisibility
        VisibleAlways
    End Enum

    Public Enum eButtonColor
        OrangeWithBackground
        BlueWithBackground
    End Enum

    ''' <summary>
    ''' Where a toast shows over its form: rows top, middle, bottom of three columns each, so 4 is
    ''' the middle of the form.
    ''' </summary>
    Public Enum eToastPosition
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    ''' <summary>
    ''' One colour of an ElementStyle, taken from a part of the system colour scheme.
    ''' </summary>
    Public Class ElementStyleColor
        Public Property ColorSchemePart As eColorSchemePart

        Friend ReadOnly Property Color As Color
            Get
                Select Case ColorSchemePart
                    Case eColorSchemePart.BarBackground2
                        Return SystemColors.ControlLight
                    Case eColorSchemePart.BarDockedBorder
                        Return SystemColors.ControlDark
                    Case eColorSchemePart.BarText
                        Return SystemColors.ControlText
                    Case Else
                        Return SystemColors.Control
                End Select
            End Get
        End Property
    End Class

    ''' <summary>
    ''' How a panel or an item is drawn: background gradient, border, text colour and alignment.
    ''' </summary>
    Public Class ElementStyle
        Public Property Alignment As StringAlignment
        Public ReadOnly Property BackColor1 As New ElementStyleColor
        Public ReadOnly Property BackColor2 As New ElementStyleColor
        Public ReadOnly Property BorderColor As New ElementStyleColor
        Public ReadOnly Property ForeColor As New ElementStyleColor
        Public Property Border As eBorderType
        Public Property BorderSide As eBorderSide
        Public Property GradientAngle As Integer
        Public Property [Class] As String
        Public Property CornerType As eCornerType
    End Class

    ''' <summary>
    ''' A panel that paints its Style: the background gradient, the border line and its Text.
    ''' </summary>
    Public Class PanelEx
        Inherits Panel

        Public Property CanvasColor As Color
        Public Property ColorSchemeStyle As eDotNetBarStyle
        <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
        Public ReadOnly Property Style As New ElementStyle

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If ClientRectangle.Width = 0 OrElse ClientRectangle.Height = 0 Then Exit Sub
            Using back As New Drawing2D.LinearGradientBrush(ClientRectangle, Style.BackColor1.Color, Style.BackColor2.Color, Style.GradientAngle)
                e.Graphics.FillRectangle(back, ClientRectangle)
            End Using
            If Style.Border = eBorderType.SingleLine AndAlso (Style.BorderSide And eBorderSide.Bottom) <> 0 Then
                Using line As New Pen(Style.BorderColor.Color)
                    e.Graphics.DrawLine(line, 0, Height - 1, Width, Height - 1)
                End Using
            End If
            Using format As New StringFormat With {.Alignment = Style.Alignment, .LineAlignment = StringAlignment.Center},
                  brush As New SolidBrush(Style.ForeColor.Color)
                e.Graphics.DrawString(Text, Font, brush, ClientRectangle, format)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' An item of an ItemPanel or a Bar, shown by a plain Windows Forms control (View).
    ''' </summary>
    Public MustInherit Class BaseItem
        Inherits Component

        Friend ReadOnly View As Control
        Friend Owner As Control
        Private _visible As Boolean = True

        Public Event Click As EventHandler

        Protected Sub New(view As Control)
            Me.View = view
        End Sub

        Public Property Name As String
        Public Property Stretch As Boolean
        Public Property ItemAlignment As eItemAlignment
        Public Property BeginGroup As Boolean
        Public Property Tooltip As String

        Public Property Text As String
            Get
                Return View.Text
            End Get
            Set(value As String)
                View.Text = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return View.Width
            End Get
            Set(value As Integer)
                View.Width = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                View.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Takes the path of a user's click: the item's Click, then its panel's ItemClick with the
        ''' item as sender.
        ''' </summary>
        Public Sub RaiseClick()
            RaiseEvent Click(Me, EventArgs.Empty)
            Dim panel As ItemPanel = TryCast(Owner, ItemPanel)
            If panel IsNot Nothing Then panel.OnItemClick(Me)
        End Sub
    End Class

    ''' <summary>
    ''' The items of an ItemPanel or a Bar: adding one puts its control on the container.
    ''' </summary>
    Public Class SubItemsCollection
        Inherits ObjectModel.Collection(Of BaseItem)

        Private ReadOnly _owner As Control

        Friend Sub New(owner As Control)
            _owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each item As BaseItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.Controls.Add(item.View)
        End Sub
    End Class

    ''' <summary>
    ''' A button of an ItemPanel with image and text, drawn pushed in while Checked.
    ''' </summary>
    Public Class ButtonItem
        Inherits BaseItem

        Private _image As Image
        Private _imageFixedSize As Size

        Public Sub New()
            MyBase.New(New CheckBox With {.Appearance = Appearance.Button, .AutoCheck = False,
                                          .TextAlign = ContentAlignment.MiddleLeft, .ImageAlign = ContentAlignment.MiddleLeft,
                                          .TextImageRelation = TextImageRelation.ImageBeforeText})
            AddHandler View.Click, Sub(sender, e) RaiseClick()
        End Sub

        Public Property ButtonStyle As eButtonStyle

        Public Property Checked As Boolean
            Get
                Return CType(View, CheckBox).Checked
            End Get
            Set(value As Boolean)
                CType(View, CheckBox).Checked = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                ShowImage()
            End Set
        End Property

        Public Property ImageFixedSize As Size
            Get
                Return _imageFixedSize
            End Get
            Set(value As Size)
                _imageFixedSize = value
                ShowImage()
            End Set
        End Property

        Private Sub ShowImage()
            CType(View, CheckBox).Image = If(_image Is Nothing OrElse _imageFixedSize.IsEmpty, _image, New Bitmap(_image, _imageFixedSize))
        End Sub
    End Class

    ''' <summary>
    ''' Text shown on a Bar.
    ''' </summary>
    Public Class LabelItem
        Inherits BaseItem

        Public Sub New()
            MyBase.New(New Label With {.TextAlign = ContentAlignment.MiddleLeft, .AutoEllipsis = True})
        End Sub

        Public Property SingleLineColor As Color
    End Class

    ''' <summary>
    ''' A progress bar shown on a Bar.
    ''' </summary>
    Public Class ProgressBarItem
        Inherits BaseItem

        Public Sub New()
            MyBase.New(New ProgressBar)
        End Sub

        Public ReadOnly Property BackStyle As New ElementStyle
        Public Property ChunkGradientAngle As Single
        Public Property MenuVisibility As eMenuVisibility
        Public Property RecentlyUsed As Boolean

        Public Property Minimum As Integer
            Get
                Return CType(View, ProgressBar).Minimum
            End Get
            Set(value As Integer)
                CType(View, ProgressBar).Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return CType(View, ProgressBar).Maximum
            End Get
            Set(value As Integer)
                CType(View, ProgressBar).Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return CType(View, ProgressBar).Value
            End Get
            Set(value As Integer)
                CType(View, ProgressBar).Value = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A panel of ButtonItems laid out top-down (or left to right), ItemSpacing apart, with a wider
    ''' gap before an item that begins a group. A click on an item raises ItemClick after the item's
    ''' own Click.
    ''' </summary>
    Public Class ItemPanel
        Inherits Panel

        Private ReadOnly _tips As New ToolTip

        Public Event ItemClick As EventHandler

        Public Sub New()
            Items = New SubItemsCollection(Me)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property ItemSpacing As Integer
        Public Property LayoutOrientation As eOrientation
        Public Property Style As eDotNetBarStyle

        Friend Sub OnItemClick(item As BaseItem)
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim position As Integer = ItemSpacing
            For Each item As BaseItem In Items
                If item.BeginGroup Then position += 2 * ItemSpacing
                Dim image As Image = CType(item.View, ButtonBase).Image
                Dim preferred As Size = TextRenderer.MeasureText(item.Text, item.View.Font)
                If image IsNot Nothing Then preferred = New Size(preferred.Width + image.Width, Math.Max(preferred.Height, image.Height))
                If LayoutOrientation = eOrientation.Vertical Then
                    item.View.SetBounds(ItemSpacing, position, ClientSize.Width - 2 * ItemSpacing, preferred.Height + ItemSpacing)
                    position = item.View.Bottom + ItemSpacing
                Else
                    item.View.SetBounds(position, ItemSpacing, preferred.Width + 2 * ItemSpacing, ClientSize.Height - 2 * ItemSpacing)
                    position = item.View.Right + ItemSpacing
                End If
                _tips.SetToolTip(item.View, item.Tooltip)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A status bar: its shown items side by side, a Stretch item taking the room that the others
    ''' leave, Far items at the right end.
    ''' </summary>
    Public Class Bar
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Items = New SubItemsCollection(Me)
        End Sub

        Public ReadOnly Property Items As SubItemsCollection
        Public Property BarType As eBarType
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim shown As BaseItem() = Items.Where(Function(item) item.Visible).ToArray
            Dim right As Integer = ClientSize.Width
            For Each item As BaseItem In shown.Where(Function(i) i.ItemAlignment = eItemAlignment.Far).Reverse
                right -= item.Width
                item.View.SetBounds(right, 0, item.Width, ClientSize.Height)
            Next
            Dim left As Integer = 0
            For Each item As BaseItem In shown.Where(Function(i) i.ItemAlignment = eItemAlignment.Near)
                Dim itemWidth As Integer = If(item.Stretch, Math.Max(0, right - left), item.Width)
                item.View.SetBounds(left, 0, itemWidth, ClientSize.Height)
                left += itemWidth
            Next
        End Sub
    End Class

    ''' <summary>
    ''' A push button; ColorTable and Style name the library's colour themes.
    ''' </summary>
    Public Class ButtonX
        Inherits Button

        Public Property ColorTable As eButtonColor
        Public Property Style As eDotNetBarStyle
    End Class

    ''' <summary>
    ''' The library's theme holder; these stand-in controls draw in the system colours.
    ''' </summary>
    Public Class StyleManager
        Inherits Component
    End Class

End Namespace
