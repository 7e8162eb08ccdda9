' Supplies a dark color palette for a Windows Forms UI, both as a ProfessionalColorTable for menu,
' tool and status strips and as a set of helpers that restyle individual controls. The constructor
' fills the public Color fields, and every ApplyTheme method and every overridden property reads
' those fields at the moment it runs. So a field changed after construction affects later
' ApplyTheme calls and later renderer queries, but does not repaint controls that were already
' themed. Callers should set any custom colors first, then apply the theme to controls and hand
' the table to a renderer.
Imports System.Windows.Forms
Public Class ColorCity
	Inherits ProfessionalColorTable

	''' <summary>
	''' The fields are public and writable, so they are the single place to retheme; nothing
	''' re-reads them until an ApplyTheme method is called again or a renderer asks for a property.
	''' </summary>
	Public ColorCityBackColorOf, ColorCityBorderColorOf, ColorCityItemSelectedColorOf, ColorCityItemBorderColorOf As Color
	Public ColorCityFontColorOf, ColorCitySeparatorColorOf, ColorCityHeaderTextColorOf, ColorCityHeaderColorOf As Color
	Public ColorCityFooterColorOf As Color
	Public ColorCityFormColorOf, ColorCityFormFontColorOf, ColorCityFormFrameColorOf As Color
	Public ColorCityLabelTextColorOf As Color
	Public ColorCityTextBoxBackColorOf, ColorCityTextBoxFontColorOf As Color
	Public ColorCityButtonBackColorOf, ColorCityButtonFontColorOf As Color, ColorCityButtonHighColorOf As Color
	Public ColorCityHighOfAnyColorOf As Color

	''' <summary>
	''' FromArgb with three arguments gives alpha 255, so every default here is opaque. Some slots
	''' share a value: border and separator are both 71,71-73; footer and form are both 41,41,41;
	''' item selected and button high are both 100,143,180.
	''' </summary>
	Public Sub New()
		ColorCityBackColorOf = Color.FromArgb(79, 80, 82)
		ColorCityBorderColorOf = Color.FromArgb(71, 72, 73)
		ColorCityItemSelectedColorOf = Color.FromArgb(100, 143, 180)
		ColorCityItemBorderColorOf = Color.FromArgb(118, 155, 188)
		ColorCityFontColorOf = Color.FromArgb(245, 245, 245)
		ColorCitySeparatorColorOf = Color.FromArgb(71, 72, 73)
		ColorCityHeaderTextColorOf = Color.FromArgb(230, 230, 230)
		ColorCityHeaderColorOf = Color.FromArgb(48, 49, 50)
		ColorCityFooterColorOf = Color.FromArgb(41, 41, 41)
		ColorCityFormColorOf = Color.FromArgb(41, 41, 41)
		ColorCityFormFontColorOf = Color.FromArgb(240, 240, 240)
		ColorCityFormFrameColorOf = Color.FromArgb(64, 64, 64)
		ColorCityLabelTextColorOf = Color.FromArgb(178, 178, 178)
		ColorCityTextBoxBackColorOf = Color.FromArgb(34, 34, 34)
		ColorCityTextBoxFontColorOf = Color.FromArgb(240, 240, 240)
		ColorCityButtonBackColorOf = Color.FromArgb(56, 56, 56)
		ColorCityButtonFontColorOf = Color.FromArgb(240, 240, 240)
		ColorCityButtonHighColorOf = Color.FromArgb(100, 143, 180)
		ColorCityHighOfAnyColorOf = Color.FromArgb(248, 248, 248)
	End Sub

	''' <summary>
	''' On Error Resume Next turns any failing assignment into a silent skip to the next statement,
	''' and every ApplyTheme method below uses the same pattern.
	''' </summary>
	Public Sub ApplyThemeForm(ByRef FormOf As Form)
		On Error Resume Next
		With FormOf
			.BackColor = ColorCityFormColorOf
			.ForeColor = ColorCityFormFontColorOf
		End With
	End Sub

	''' <summary>
	''' The button is made flat with no border, and its hover, pressed and checked back colors are
	''' all set to the footer color, so the flat style shows no state change. The visible face is
	''' the bitmap drawn below. Height is fixed at 24 before the bitmap is sized, so the image
	''' matches the new height while the width stays as it was.
	''' </summary>
	Public Sub ApplyThemeButton(ByRef ButtonOf As Button)
		On Error Resume Next
		With ButtonOf
			.BackColor = ColorCityFooterColorOf
			.ForeColor = ColorCityButtonFontColorOf
			.FlatStyle = FlatStyle.Flat
			.FlatAppearance.BorderColor = ColorCityFooterColorOf
			.FlatAppearance.MouseOverBackColor = ColorCityFooterColorOf
			.FlatAppearance.MouseDownBackColor = ColorCityFooterColorOf
			.FlatAppearance.CheckedBackColor = ColorCityFooterColorOf
			.FlatAppearance.BorderSize = 0
			.Height = 24
		End With
		' R_Of is passed as the last argument to DrawRoundedRectangle together with the path that
		' is filled afterwards, so the shape added to RoundPath is what gets painted.
		Dim R_Of As Integer = 5
		' Pencil is only used for its Color, which is the gradient's top color: the button back
		' color with alpha forced to 255, 56,56,56 by default.
		Dim Pencil As New Pen(Color.FromArgb(255, ColorCityButtonBackColorOf.R, ColorCityButtonBackColorOf.G, ColorCityButtonBackColorOf.B))
		Dim Width_Of As Integer = ButtonOf.Width, Height_Of As Integer = ButtonOf.Height
		Dim NewImage As New Bitmap(Width_Of, Height_Of)
		Dim NewGraph As Graphics = Graphics.FromImage(NewImage)
		NewGraph.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
		NewGraph.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
		NewGraph.InterpolationMode = Drawing2D.InterpolationMode.Bicubic
		NewGraph.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
		Dim RoundPath As New Drawing2D.GraphicsPath()
		' The bounds stop at Width-1 and Height-1 so the right and bottom edges fall on the last
		' pixel column and row of the bitmap, not one past it.
		Call DrawRoundedRectangle(RoundPath, NewGraph, 0, 0, Width_Of - 1, Height_Of - 1, R_Of)
		' The bottom color adds 5 to each channel, so the default 56,56,56 becomes 61,61,61. Each
		' channel of ColorCityButtonBackColorOf must be 250 or less for the result to stay inside
		' FromArgb's 0 to 255 range.
		Dim PencilB = New Pen(Color.FromArgb(255, ColorCityButtonBackColorOf.R + 5, ColorCityButtonBackColorOf.G + 5, ColorCityButtonBackColorOf.B + 5))
		Dim rect As New Rectangle(0, 0, Width_Of, Height_Of)
		' A vertical gradient over the whole bitmap runs from the base color at the top to the
		' slightly lighter color at the bottom, and only the pixels inside the rounded path get
		' it.
		Dim lgBrush As New Drawing2D.LinearGradientBrush(rect, Pencil.Color, PencilB.Color, Drawing2D.LinearGradientMode.Vertical)
		NewGraph.FillPath(lgBrush, RoundPath)
		' The brush, pens, path and Graphics are released here, but the bitmap is not, because it
		' still has to be shown on the button.
		RoundPath.Reset()
		lgBrush.Dispose()
		Pencil.Dispose()
		PencilB.Dispose()
		RoundPath.Dispose()
		NewGraph.Dispose()
		' The button keeps a reference to the new bitmap, so it must stay undisposed for as long
		' as it is the background image.
		ButtonOf.BackgroundImage = NewImage
	End Sub

	''' <summary>
	''' The label's back color matches the form color so it blends into the form, and its text uses
	''' the dimmer label grey, 178,178,178.
	''' </summary>
	Public Sub ApplyThemeLabel(ByRef LabelOf As Label)
		On Error Resume Next
		With LabelOf
			.BackColor = ColorCityFormColorOf
			.ForeColor = ColorCityLabelTextColorOf
			.FlatStyle = FlatStyle.Flat
		End With
	End Sub

	''' <summary>
	''' The text color is the form font color darkened by 20 per channel, so 240,240,240 becomes
	''' 220,220,220. Each channel of ColorCityFormFontColorOf must be at least 20, or FromArgb gets
	''' a negative value.
	''' </summary>
	Public Sub ApplyThemeCheckBox(ByRef CheckBoxOf As CheckBox)
		On Error Resume Next
		With CheckBoxOf
			.BackColor = ColorCityFormColorOf
			.ForeColor = Color.FromArgb(ColorCityFormFontColorOf.R - 20, ColorCityFormFontColorOf.G - 20, ColorCityFormFontColorOf.B - 20)
		End With
	End Sub


	''' <summary>
	''' With HeightOf at 0, the borderless box is inset inside its designer bounds: it moves 5 px
	''' down and right, loses 10 px of width (5 per side) and gets height 17. A box 200 wide at
	''' 10,10 ends up 190 wide at 15,15. Each call repeats the shift, so theming the same box twice
	''' insets it twice. Any other HeightOf only sets Height. Multiline is set before Height because
	''' a single-line TextBox keeps a font-based height. The option strings are compared after
	''' LCase, so "Vertical" and "vertical" match, and an unknown value leaves the property
	''' unchanged.
	''' </summary>
	Public Sub ApplyThemeTextBox(ByRef TextBoxOf As TextBox, MultilineOf As Boolean, Optional HeightOf As Integer = 0, Optional TextAlignOf As String = "left", Optional ScrollbarOf As String = "none")
		On Error Resume Next
		With TextBoxOf
			.BackColor = ColorCityTextBoxBackColorOf
			.ForeColor = ColorCityTextBoxFontColorOf
			.BorderStyle = BorderStyle.None
			.Multiline = MultilineOf
			If HeightOf = 0 Then
				.Top = .Top + 5
				.Left = .Left + 5
				.Width = .Width - 10
				.Height = 17
			Else
				.Height = HeightOf
			End If
			Select Case LCase(ScrollbarOf)
				Case "none"
					.ScrollBars = ScrollBars.None
				Case "vertical"
					.ScrollBars = ScrollBars.Vertical
				Case "both"
					.ScrollBars = ScrollBars.Both
				Case "horizontal"
					.ScrollBars = ScrollBars.Horizontal
			End Select
			Select Case LCase(TextAlignOf)
				Case "left"
					.TextAlign = HorizontalAlignment.Left
				Case "center"
					.TextAlign = HorizontalAlignment.Center
				Case "right"
					.TextAlign = HorizontalAlignment.Right
			End Select
		End With
	End Sub
	''' <summary>
	''' Same inset idea as the TextBox version, but with a 3 px side margin, 6 px narrower and
	''' height 19. Here "both" maps to ForcedBoth, so both scroll bars are always shown. The colors,
	''' border and Multiline are set after sizing.
	''' </summary>
	Public Sub ApplyThemeRichTextBox(ByRef TextBoxOf As RichTextBox, MultilineOf As Boolean, Optional HeightOf As Integer = 0, Optional TextAlignOf As String = "left", Optional ScrollbarOf As String = "none")
		On Error Resume Next
		With TextBoxOf
			If HeightOf = 0 Then
				.Top = .Top + 5
				.Left = .Left + 3
				.Width = .Width - 6
				.Height = 19
			Else
				.Height = HeightOf
			End If
			Select Case LCase(ScrollbarOf)
				Case "none"
					.ScrollBars = RichTextBoxScrollBars.None
				Case "vertical"
					.ScrollBars = RichTextBoxScrollBars.Vertical
				Case "both"
					.ScrollBars = RichTextBoxScrollBars.ForcedBoth
				Case "horizontal"
					.ScrollBars = RichTextBoxScrollBars.Horizontal
			End Select
			Select Case LCase(TextAlignOf)
				Case "left"
				Case "center"
				Case "right"
			End Select
			.BackColor = ColorCityTextBoxBackColorOf
			.ForeColor = ColorCityTextBoxFontColorOf
			.BorderStyle = BorderStyle.None
			.Multiline = MultilineOf
		End With
	End Sub

	''' <summary>
	''' DropDownList makes the box non-editable, so its text can only be one of its items.
	''' DrawMode.Normal leaves item drawing to the system, which uses the BackColor and ForeColor
	''' set here.
	''' </summary>
	Public Sub ApplyThemeComboBox(ByRef TextBoxOf As ComboBox)
		On Error Resume Next
		With TextBoxOf
			.BackColor = ColorCityTextBoxBackColorOf
			.ForeColor = ColorCityTextBoxFontColorOf
			.FlatStyle = FlatStyle.Standard
			.DrawMode = DrawMode.Normal
			.DropDownStyle = ComboBoxStyle.DropDownList
		End With
	End Sub
#Region "Color Tables"
	''' <summary>
	''' A ToolStripProfessionalRenderer built on this table asks these properties for its colors.
	''' Almost all of them return the single back color, so every gradient has equal begin, middle
	''' and end values and draws as a flat fill.
	''' </summary>
	Public Overrides ReadOnly Property ButtonSelectedHighlight() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonSelectedHighlightBorder() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedHighlight() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedHighlightBorder() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonCheckedHighlight() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonCheckedHighlightBorder() As Color
		Get
			' Alpha 0 makes these three borders fully transparent, so checked, pressed and
			' selected strip buttons draw with no visible outline.
			Return Color.FromArgb(0, ColorCityBackColorOf.R, ColorCityBackColorOf.G, ColorCityBackColorOf.B)
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedBorder() As Color
		Get
			Return Color.FromArgb(0, ColorCityBackColorOf.R, ColorCityBackColorOf.G, ColorCityBackColorOf.B)
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonSelectedBorder() As Color
		Get
			Return Color.FromArgb(0, ColorCityBackColorOf.R, ColorCityBackColorOf.G, ColorCityBackColorOf.B)
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonCheckedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonCheckedGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonCheckedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonSelectedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonSelectedGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonSelectedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ButtonPressedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	''' <summary>
	''' Checked menu items get the blue selection color behind their check mark in every state,
	''' normal, hovered or pressed.
	''' </summary>
	Public Overrides ReadOnly Property CheckBackground() As Color
		Get
			Return ColorCityItemSelectedColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property CheckSelectedBackground() As Color
		Get
			Return ColorCityItemSelectedColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property CheckPressedBackground() As Color
		Get
			Return ColorCityItemSelectedColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property GripDark() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property GripLight() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginRevealedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginRevealedGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ImageMarginRevealedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuStripGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuStripGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	''' <summary>
	''' Highlighted menu items get the blue fill with the lighter blue outline from
	''' ColorCityItemBorderColorOf, 118,155,188.
	''' </summary>
	Public Overrides ReadOnly Property MenuItemSelected() As Color
		Get
			Return ColorCityItemSelectedColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemBorder() As Color
		Get
			Return ColorCityItemBorderColorOf
		End Get
	End Property
	''' <summary>
	''' The outer border of drop-down menus uses the darker border grey, 71,72,73, which sets it
	''' just apart from the 79,80,82 background.
	''' </summary>
	Public Overrides ReadOnly Property MenuBorder() As Color
		Get
			Return ColorCityBorderColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemSelectedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemSelectedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemPressedGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemPressedGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property MenuItemPressedGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property RaftingContainerGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property RaftingContainerGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property SeparatorDark() As Color
		Get
			Return ColorCitySeparatorColorOf
		End Get
	End Property
	''' <summary>
	''' This is white at alpha 100 of 255, about 39 percent opaque, so it lightens whatever lies
	''' under it. Together with SeparatorDark it draws the two-tone separator line.
	''' </summary>
	Public Overrides ReadOnly Property SeparatorLight() As Color
		Get
			Return Color.FromArgb(100, 255, 255, 255)
		End Get
	End Property
	Public Overrides ReadOnly Property StatusStripGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property StatusStripGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	''' <summary>
	''' The strip border uses the same border grey as MenuBorder, so tool strips and menus share one
	''' edge color.
	''' </summary>
	Public Overrides ReadOnly Property ToolStripBorder() As Color
		Get
			Return ColorCityBorderColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripDropDownBackground() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripContentPanelGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripContentPanelGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripPanelGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property ToolStripPanelGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	''' <summary>
	''' The overflow button keeps the flat back color like the rest of the strip, so it only stands
	''' out through its arrow glyph.
	''' </summary>
	Public Overrides ReadOnly Property OverflowButtonGradientBegin() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property OverflowButtonGradientMiddle() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
	Public Overrides ReadOnly Property OverflowButtonGradientEnd() As Color
		Get
			Return ColorCityBackColorOf
		End Get
	End Property
#End Region
End Class
