''' <summary>
''' A named colour of a themed control.
''' </summary>
Public Class Bloom
    Public Property Name As String
    Public Property Value As Color

    Public Sub New(ByVal name As String, ByVal value As Color)
        Me.Name = name
        Me.Value = value
    End Sub
End Class

''' <summary>
''' What the dark themed controls share: their named colours, Customization, Image, NoRounding
''' and Transparent.
''' </summary>
Public MustInherit Class GhostControl
    Inherits Control

    ''' <summary>
    ''' Holds the colours in the order the constructor got them. Colors and Customization change
    ''' these Bloom objects in place and never replace them, so names and order stay fixed.
    ''' </summary>
    Private ReadOnly Blooms As Bloom()
    Private _Image As Image
    Private _NoRounding As Boolean
    Private _Transparent As Boolean

    Protected Sub New(ByVal ParamArray blooms As Bloom())
        Me.Blooms = blooms
        ' UserPaint with AllPaintingInWmPaint and double buffering lets OnPaint draw everything
        ' without flicker, and ResizeRedraw repaints on each resize. SupportsTransparentBackColor
        ' is what allows BackColor to be Color.Transparent.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Protected Function GetColor(ByVal name As String) As Color
        ' Takes the first colour whose name matches exactly. For a name the constructor didn't
        ' get, Find gives Nothing and reading Value throws.
        Return Array.Find(Blooms, Function(b) b.Name = name).Value
    End Function

    ''' <summary>
    ''' Setting it changes the colours whose names match.
    ''' </summary>
    Public Property Colors As Bloom()
        Get
            ' Hands out copies, so changing a returned Bloom alters nothing until an array is
            ' assigned back.
            Return Blooms.Select(Function(b) New Bloom(b.Name, b.Value)).ToArray()
        End Get
        Set(ByVal value As Bloom())
            For Each given As Bloom In value
                ' Matches on exact name and takes the first match only; names the control lacks
                ' are skipped, and colours that aren't named keep their value.
                Dim own As Bloom = Array.Find(Blooms, Function(b) b.Name = given.Name)
                If own IsNot Nothing Then own.Value = given.Value
            Next
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The colours as Base64 of their ARGB values, four bytes each, in Colors order.
    ''' </summary>
    Public Property Customization As String
        Get
            ' Each colour becomes the four bytes of its ToArgb value in BitConverter's byte order,
            ' so five colours give 20 bytes and a 28-character string.
            Return Convert.ToBase64String(Blooms.SelectMany(Function(b) BitConverter.GetBytes(b.Value.ToArgb())).ToArray())
        End Get
        Set(ByVal value As String)
            Dim bytes As Byte() = Convert.FromBase64String(value)
            ' Fills colours by position, not by name. Ten bytes give 10 \ 4 = 2 whole values, so
            ' only the first two colours change and the two leftover bytes are ignored. Bytes past
            ' the last colour are ignored as well.
            For i As Integer = 0 To Math.Min(Blooms.Length, bytes.Length \ 4) - 1
                Blooms(i).Value = Color.FromArgb(BitConverter.ToInt32(bytes, i * 4))
            Next
            Invalidate()
        End Set
    End Property

    Public Property Image As Image
        Get
            Return _Image
        End Get
        Set(ByVal value As Image)
            _Image = value
            ' Layout runs again because the image's width decides where content sits, as
            ' GhostTextBox.OnLayout shows.
            PerformLayout()
            Invalidate()
        End Set
    End Property

    Public Property NoRounding As Boolean
        Get
            Return _NoRounding
        End Get
        Set(ByVal value As Boolean)
            _NoRounding = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' True lets the parent's background show through.
    ''' </summary>
    Public Property Transparent As Boolean
        Get
            Return _Transparent
        End Get
        Set(ByVal value As Boolean)
            _Transparent = value
            BackColor = If(value, Color.Transparent, Color.Empty)
        End Set
    End Property

    ''' <summary>
    ''' The outline of r, with rounded corners unless NoRounding.
    ''' </summary>
    Protected Function Shape(ByVal r As Rectangle) As Drawing2D.GraphicsPath
        Dim path As New Drawing2D.GraphicsPath
        If NoRounding Then
            path.AddRectangle(r)
        Else
            ' This is the diameter of each corner arc, which gives a radius of 4. The arcs go
            ' clockwise from the top-left, and GraphicsPath joins each one to the next with a
            ' straight side.
            Const d As Integer = 8
            path.AddArc(r.X, r.Y, d, d, 180, 90)
            path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            path.CloseFigure()
        End If
        Return path
    End Function

    ''' <summary>
    ''' Fills r with a vertical gradient from top to bottom and outlines it in border.
    ''' </summary>
    Protected Sub Fill(ByVal g As Graphics, ByVal r As Rectangle, ByVal top As Color, ByVal bottom As Color, ByVal border As Color)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The brush box is one pixel taller than r, so the path's bottom edge on r.Bottom stays
        ' inside the gradient rather than where it starts to repeat. An angle of 90 makes the
        ' gradient run downwards.
        Using path As Drawing2D.GraphicsPath = Shape(r), brush As New Drawing2D.LinearGradientBrush(New Rectangle(r.X, r.Y, r.Width, r.Height + 1), top, bottom, 90.0F), pen As New Pen(border)
            g.FillPath(brush, path)
            g.DrawPath(pen, path)
        End Using
    End Sub

    ''' <summary>
    ''' Draws Image, when set, at the left of r, and gives back what is left of r for text.
    ''' </summary>
    Protected Function DrawImage(ByVal g As Graphics, ByVal r As Rectangle) As Rectangle
        If Image Is Nothing Then Return r
        ' A 16-pixel image in a rectangle 25 high is drawn 4 pixels in and at y = r.Y + (25 - 16)
        ' \ 2 = r.Y + 4.
        g.DrawImage(Image, r.X + 4, r.Y + (r.Height - Image.Height) \ 2, Image.Width, Image.Height)
        ' Keeps 4 pixels before and 4 after the image, so r = (0, 0, 100, 25) with a 16-pixel-wide
        ' image leaves (24, 0, 76, 25).
        Return New Rectangle(r.X + Image.Width + 8, r.Y, r.Width - Image.Width - 8, r.Height)
    End Function
End Class

''' <summary>
''' The container docked over a borderless form: draws its frame and title bar, and lets the
''' title bar move the form and the edges resize it.
''' </summary>
Public Class GhostTheme
    Inherits GhostControl

    ''' <summary>
    ''' TitleHeight is both the painted bar and the area where a press can move the form; EdgeWidth
    ''' is the band along each side where a press resizes it.
    ''' </summary>
    Private Const TitleHeight As Integer = 25
    Private Const EdgeWidth As Integer = 6
    ''' <summary>
    ''' These three are stored here and copied onto the form by ApplyToForm. With None, the form
    ''' loses its own frame as soon as the theme joins it.
    ''' </summary>
    Private _BorderStyle As FormBorderStyle = FormBorderStyle.None
    Private _StartPosition As FormStartPosition = FormStartPosition.WindowsDefaultLocation
    Private _TransparencyKey As Color = Color.Fuchsia
    Private Dragging As Boolean
    Private DragEdges As AnchorStyles
    Private DragStart As Point
    Private DragBounds As Rectangle

    Public Property Movable As Boolean = True
    Public Property Sizable As Boolean = True
    Public Property SmartBounds As Boolean = True
    Public Property ShowIcon As Boolean

    Public Sub New()
        MyBase.New(New Bloom("Back", Color.FromArgb(20, 20, 20)), New Bloom("Title Top", Color.FromArgb(60, 60, 60)), New Bloom("Title Bottom", Color.FromArgb(15, 15, 15)), New Bloom("Border", Color.FromArgb(70, 70, 70)), New Bloom("Text", Color.White))
    End Sub

    Public Property BorderStyle As FormBorderStyle
        Get
            Return _BorderStyle
        End Get
        Set(ByVal value As FormBorderStyle)
            _BorderStyle = value
            ApplyToForm()
        End Set
    End Property

    Public Property StartPosition As FormStartPosition
        Get
            Return _StartPosition
        End Get
        Set(ByVal value As FormStartPosition)
            _StartPosition = value
            ApplyToForm()
        End Set
    End Property

    Public Property TransparencyKey As Color
        Get
            Return _TransparencyKey
        End Get
        Set(ByVal value As Color)
            _TransparencyKey = value
            ApplyToForm()
        End Set
    End Property

    Private Sub ApplyToForm()
        Dim form As Form = TryCast(Parent, Form)
        ' Only a form that is the direct parent gets the settings. Values set before that wait
        ' until OnParentChanged applies them.
        If form Is Nothing Then Return
        form.FormBorderStyle = _BorderStyle
        form.StartPosition = _StartPosition
        form.TransparencyKey = _TransparencyKey
    End Sub

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        ApplyToForm()
        MyBase.OnParentChanged(e)
    End Sub

    Private Function EdgesAt(ByVal p As Point) As AnchorStyles
        Dim edges As AnchorStyles = AnchorStyles.None
        If Not Sizable Then Return edges
        ' Each edge is tested separately, so a point can hit two. On a 200 by 150 control, (197,
        ' 2) gives Right Or Top.
        If p.X < EdgeWidth Then edges = edges Or AnchorStyles.Left
        If p.X >= Width - EdgeWidth Then edges = edges Or AnchorStyles.Right
        If p.Y < EdgeWidth Then edges = edges Or AnchorStyles.Top
        If p.Y >= Height - EdgeWidth Then edges = edges Or AnchorStyles.Bottom
        Return edges
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso FindForm() IsNot Nothing Then
            DragEdges = EdgesAt(e.Location)
            ' A press on an edge resizes, even inside the title bar. Any other press moves the
            ' form only when Movable is set and the press lies above TitleHeight.
            Dragging = DragEdges <> AnchorStyles.None OrElse (Movable AndAlso e.Y < TitleHeight)
            ' Both the start point and the bounds are saved in screen terms, because the form
            ' moves under the mouse. Each move is measured from this snapshot, not from the
            ' previous move.
            DragStart = PointToScreen(e.Location)
            DragBounds = FindForm().Bounds
        End If
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If Dragging Then
            Dim now As Point = PointToScreen(e.Location)
            Dim dx As Integer = now.X - DragStart.X, dy As Integer = now.Y - DragStart.Y
            Dim r As Rectangle = DragBounds
            If DragEdges = AnchorStyles.None Then r.Offset(dx, dy)
            ' FromLTRB keeps the right side fixed while the left side follows the mouse; the Top
            ' case does the same for the bottom side.
            If (DragEdges And AnchorStyles.Left) <> 0 Then r = Rectangle.FromLTRB(r.Left + dx, r.Top, r.Right, r.Bottom)
            If (DragEdges And AnchorStyles.Right) <> 0 Then r.Width += dx
            If (DragEdges And AnchorStyles.Top) <> 0 Then r = Rectangle.FromLTRB(r.Left, r.Top + dy, r.Right, r.Bottom)
            If (DragEdges And AnchorStyles.Bottom) <> 0 Then r.Height += dy
            If SmartBounds Then
                Dim area As Rectangle = Screen.FromRectangle(r).WorkingArea
                r.Size = New Size(Math.Min(r.Width, area.Width), Math.Min(r.Height, area.Height))
                ' The size is clamped first, so this position clamp can always keep the whole form
                ' inside the working area.
                r.Location = New Point(Math.Max(area.Left, Math.Min(r.X, area.Right - r.Width)), Math.Max(area.Top, Math.Min(r.Y, area.Bottom - r.Height)))
            End If
            FindForm().Bounds = r
        Else
            ' With no drag running, the cursor shows what a press here would do. Off every edge,
            ' or whenever Sizable is False, it shows the default cursor.
            Select Case EdgesAt(e.Location)
                Case AnchorStyles.Left, AnchorStyles.Right : Cursor = Cursors.SizeWE
                Case AnchorStyles.Top, AnchorStyles.Bottom : Cursor = Cursors.SizeNS
                Case AnchorStyles.Top Or AnchorStyles.Left, AnchorStyles.Bottom Or AnchorStyles.Right : Cursor = Cursors.SizeNWSE
                Case AnchorStyles.Top Or AnchorStyles.Right, AnchorStyles.Bottom Or AnchorStyles.Left : Cursor = Cursors.SizeNESW
                Case Else : Cursor = Cursors.Default
            End Select
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        ' Any button ends the drag, so a later move without a press can't move the form.
        Dragging = False
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' The rectangle is one pixel smaller than the control, so the outline on its right and
        ' bottom edges stays visible.
        Dim frame As New Rectangle(0, 0, Width - 1, Height - 1)
        Fill(g, frame, GetColor("Back"), GetColor("Back"), GetColor("Border"))
        Dim title As New Rectangle(0, 0, Width - 1, TitleHeight)
        Fill(g, title, GetColor("Title Top"), GetColor("Title Bottom"), GetColor("Border"))
        Dim form As Form = FindForm()
        If ShowIcon AndAlso form IsNot Nothing AndAlso form.Icon IsNot Nothing Then
            g.DrawIcon(form.Icon, New Rectangle(6, (TitleHeight - 16) \ 2, 16, 16))
            ' The 16-pixel icon sits at x 6, y (25 - 16) \ 2 = 4, and the title then starts at x
            ' 24.
            title = New Rectangle(24, 0, title.Width - 24, TitleHeight)
        End If
        ' DrawImage places Image after the icon, if one is shown, and returns the space that is
        ' left. The title goes there, cut with an ellipsis when it is too long.
        TextRenderer.DrawText(g, Text, Font, DrawImage(g, title), GetColor("Text"), TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
    End Sub
End Class

''' <summary>
''' A button drawn in the dark theme, tinted by Color when it isn't Color.Empty.
''' </summary>
Public Class GhostButton
    Inherits GhostControl

    Private Pressed As Boolean

    Public Property EnableGlass As Boolean = True
    Public Property Color As Color = Color.Empty

    Public Sub New()
        MyBase.New(New Bloom("Top", Color.FromArgb(65, 65, 65)), New Bloom("Bottom", Color.FromArgb(25, 25, 25)), New Bloom("Border", Color.FromArgb(5, 5, 5)), New Bloom("Text", Color.White))
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' Only the left button shows the pressed look; a press with any other button clears it.
        Pressed = e.Button = MouseButtons.Left
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        Pressed = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Dim top As Color = If(Color = Color.Empty, GetColor("Top"), Color)
        ' A custom Color fills the top and ControlPaint.Dark of that colour fills the bottom;
        ' Color.Empty uses the Top and Bottom colours instead.
        Dim bottom As Color = If(Color = Color.Empty, GetColor("Bottom"), ControlPaint.Dark(Color))
        If Pressed Then
            ' Pressing swaps the two ends, so the default colours run from 25 grey at the top to
            ' 65 at the bottom.
            Fill(g, r, bottom, top, GetColor("Border"))
        Else
            Fill(g, r, top, bottom, GetColor("Border"))
        End If
        If EnableGlass AndAlso Not Pressed Then
            ' The glass is white at alpha 40 over the upper half, inset one pixel and rounded
            ' unless NoRounding is set.
            Using path As Drawing2D.GraphicsPath = Shape(New Rectangle(1, 1, Width - 3, Height \ 2 - 1)), glass As New SolidBrush(Color.FromArgb(40, Color.White))
                g.FillPath(glass, path)
            End Using
        End If
        If Pressed Then r.Offset(1, 1)
        TextRenderer.DrawText(g, Text, Font, DrawImage(g, r), GetColor("Text"), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class

''' <summary>
''' A ComboBox that draws its own items in the dark theme, the selected one highlighted.
''' </summary>
Public Class GhostComboBox
    Inherits ComboBox

    Public Sub New()
        ForeColor = Color.White
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As DrawItemEventArgs)
        ' An index of -1 means there is no item to draw, and then only the base handling runs.
        If e.Index >= 0 Then
            Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
            Using back As New SolidBrush(If(selected, Color.FromArgb(70, 70, 70), BackColor))
                e.Graphics.FillRectangle(back, e.Bounds)
            End Using
            TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End If
        MyBase.OnDrawItem(e)
    End Sub
End Class

''' <summary>
''' A real TextBox inside a frame drawn in the dark theme.
''' </summary>
Public Class GhostTextBox
    Inherits GhostControl

    ''' <summary>
    ''' The inner TextBox does the editing, and this control only draws the frame around it.
    ''' </summary>
    Private ReadOnly Box As New TextBox With {.BorderStyle = Windows.Forms.BorderStyle.None}

    Public Sub New()
        MyBase.New(New Bloom("Text", Color.White), New Bloom("Back", Color.FromArgb(15, 15, 15)), New Bloom("Inner Border", Color.Black), New Bloom("Border", Color.FromArgb(70, 70, 70)))
        Controls.Add(Box)
    End Sub

    ''' <summary>
    ''' The text lives in the inner box, so this property always reads and writes what the user
    ''' sees.
    ''' </summary>
    Public Overrides Property Text As String
        Get
            Return Box.Text
        End Get
        Set(ByVal value As String)
            Box.Text = value
        End Set
    End Property

    Public Property MaxLength As Integer
        Get
            Return Box.MaxLength
        End Get
        Set(ByVal value As Integer)
            Box.MaxLength = value
        End Set
    End Property

    Public Property Multiline As Boolean
        Get
            Return Box.Multiline
        End Get
        Set(ByVal value As Boolean)
            Box.Multiline = value
            PerformLayout()
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return Box.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            Box.ReadOnly = value
        End Set
    End Property

    Public Property TextAlign As HorizontalAlignment
        Get
            Return Box.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            Box.TextAlign = value
        End Set
    End Property

    Public Property UseSystemPasswordChar As Boolean
        Get
            Return Box.UseSystemPasswordChar
        End Get
        Set(ByVal value As Boolean)
            Box.UseSystemPasswordChar = value
        End Set
    End Property

    Protected Overrides Sub OnLayout(ByVal e As LayoutEventArgs)
        ' The box starts after a 5-pixel margin, or clear of the image that DrawImage puts at x 4,
        ' so a 16-pixel image starts the box at x 28.
        Dim left As Integer = If(Image Is Nothing, 5, Image.Width + 12)
        If Box.Multiline Then
            Box.SetBounds(left, 5, Width - left - 5, Height - 10)
        Else
            ' A single-line box keeps the height the TextBox sets for itself and is only centred
            ' vertically. A multiline box fills the frame less 5 pixels on each side.
            Box.SetBounds(left, (Height - Box.Height) \ 2, Width - left - 5, Box.Height)
        End If
        MyBase.OnLayout(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' The colours are pushed to the inner box on each paint, so changes through Colors or
        ' Customization, which both invalidate, reach it.
        Box.ForeColor = GetColor("Text")
        Box.BackColor = GetColor("Back")
        Fill(e.Graphics, New Rectangle(0, 0, Width - 1, Height - 1), GetColor("Back"), GetColor("Back"), GetColor("Border"))
        Using inner As New Pen(GetColor("Inner Border"))
            e.Graphics.DrawRectangle(inner, 2, 2, Width - 5, Height - 5)
        End Using
        ' The space that DrawImage returns goes unused here, because OnLayout has already moved
        ' the box clear of the image.
        DrawImage(e.Graphics, New Rectangle(0, 0, Width, Height))
    End Sub
End Class
