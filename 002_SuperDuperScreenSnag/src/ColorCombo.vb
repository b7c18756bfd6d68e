' An owner-drawn, drop-down-only combo box that lists the names of the KnownColor values, each
' drawn with a colour swatch in front of its name. LoadColors fills the list when the control is
' created and again whenever NormalColors changes. OnDrawItem paints each row, and it also records
' the colour of the row drawn as selected, which CurrentColor returns. When Flat is on, WndProc
' paints a thin border and a custom drop-down button over the normal painting. The focus and mouse
' handlers switch the colours that border uses, and then repaint.
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Drawing2D

Public Class ColorCombo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        With Me
            ' A drop-down list lets the user pick only the listed names, and OwnerDrawFixed sends
            ' every row through OnDrawItem at the 16-pixel height.
            .DropDownStyle = ComboBoxStyle.DropDownList
            .DrawMode = DrawMode.OwnerDrawFixed
            .ItemHeight = 16
        End With
    End Sub

    ''' <summary>
    ''' Chooses the colour set LoadColors lists: True gives named non-system colours, False gives
    ''' only system colours.
    ''' </summary>
    Private varKnown As Boolean = True
    ''' <summary>
    ''' Set only inside OnDrawItem, so it holds the colour of the last row painted in the selected
    ''' state.
    ''' </summary>
    Private curCollor As Color
    Private m_Flat As Boolean = False
    ''' <summary>
    ''' These two colours are used by the flat painting in WndProc. The focus and mouse handlers
    ''' swap them between a resting pair and a highlighted pair.
    ''' </summary>
    Private BorderColor As Color = SystemColors.Window
    Private BoxColor As Color = SystemColors.Control

    Public Property Flat() As Boolean
        Get
            Return m_Flat
        End Get
        Set(ByVal Value As Boolean)
            m_Flat = Value
            ' Repainting is needed so that WndProc adds or leaves out the flat overdraw.
            Me.Invalidate()
        End Set
    End Property

    Public Property NormalColors() As Boolean
        Get
            Return varKnown
        End Get
        Set(ByVal Value As Boolean)
            varKnown = Value
            ' Rebuilds the list at once, so the items of the other colour set replace the current
            ' ones.
            LoadColors()
        End Set
    End Property

    Public ReadOnly Property CurrentColor() As Color
        Get
            Return curCollor
        End Get
    End Property

    Private Sub LoadColors()
        Dim C As Color
        Dim eNames As System.Array = System.Enum.GetValues(GetType(System.Drawing.KnownColor))
        Dim eVal As System.Drawing.KnownColor
        Dim strName As String
        ' Clearing first means repeated calls replace the list instead of appending duplicates.
        Items.Clear()
        For Each eVal In eNames
            C = Color.FromKnownColor(eVal)
            strName = eVal.ToString
            ' Transparent is left out, and so is any name containing a dot.
            If eVal.GetType.ToString <> "" And eVal.ToString <> _
            System.Drawing.KnownColor.Transparent.ToString AndAlso InStr(1, strName, ".") <= 0 Then
                If varKnown Then
                    If Not C.IsSystemColor And C.IsNamedColor Then
                        Me.Items.Add(strName)
                    End If
                Else
                    If C.IsSystemColor Then
                        Me.Items.Add(strName)
                    End If
                End If
            End If
        Next
    End Sub

    Protected Overrides Sub OnDrawItem(ByVal e As System.Windows.Forms.DrawItemEventArgs)
        MyBase.OnDrawItem(e)
        ' The index is -1 when there is no item to draw, for example an empty selection in the
        ' edit area. In that case only the base drawing happens.
        If e.Index > -1 And e.Index < Items.Count Then
            Dim fontBrush As New SolidBrush(Color.Black)
            Dim rect As Rectangle
            Dim borderPen As New Pen(Color.Black)
            Dim r As Rectangle
            Dim bgColor As String = Me.Items(e.Index).ToString
            r = e.Bounds
            ' The swatch is 20 pixels wide and inset 2 pixels. With a 16-pixel row at x=0 it
            ' covers (2,2) to (22,14), and the text starts 5 pixels to its right, at x=27.
            rect = New Rectangle(r.Left + 2, r.Top + 2, 20, r.Height - 4)
            Dim rectText As New Rectangle(rect.Right + 5, r.Top, r.Right - 3 - _
            (rect.Right + 5), r.Height - 2)
            ' The state flags are tested through their text form, so any combination that includes
            ' Selected counts.
            If InStr(1, e.State.ToString.ToLower, "selected") > 0 Then
                e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
                curCollor = Color.FromName(bgColor)
            Else
                e.Graphics.FillRectangle(SystemBrushes.Window, e.Bounds)
            End If
            ' Color.FromName gets the colour back from the row text, which works because every
            ' item is a KnownColor name.
            Dim swatchBrush As New SolidBrush(Color.FromName(bgColor))
            e.Graphics.FillRectangle(swatchBrush, rect)
            e.Graphics.DrawRectangle(borderPen, rect)
            e.Graphics.DrawString(bgColor, Me.Font, fontBrush, rectText.Left, _
            rectText.Top)
            fontBrush.Dispose()
            borderPen.Dispose()
            swatchBrush.Dispose()
        End If
    End Sub

    Protected Overrides Sub OnCreateControl()
        LoadColors()
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        If m_Flat = False Then Return
        Select Case m.Msg
            ' &HF is WM_PAINT. Drawing happens after the base call, so the border and button are
            ' painted over the standard ones.
            Case &HF
                Dim mPath As GraphicsPath
                Dim mpoint1, mPoint2, mPoint3 As PointF
                Dim gfx As Graphics
                Dim b As Rectangle
                Dim windowPen As New Pen(SystemColors.Window, 4)
                Dim borderPen As New Pen(BorderColor, 2)
                Dim boxBrush As New SolidBrush(BoxColor)
                Dim boxPen As New Pen(BorderColor)
                gfx = Me.CreateGraphics
                ' A 19-pixel-wide box at the right edge covers the standard drop-down button.
                b = New Rectangle(Width - 20, 0, 19, Height - 1)
                ' The 4-pixel window-coloured pen hides the 3D edge, and the 2-pixel pen then
                ' draws the thin frame.
                gfx.DrawRectangle(windowPen, Me.ClientRectangle)
                gfx.DrawRectangle(borderPen, Me.ClientRectangle)
                gfx.FillRectangle(boxBrush, b)
                gfx.DrawRectangle(boxPen, b)
                mPath = New GraphicsPath
                ' The three points form a small downward arrow. For Height 21, integer division
                ' gives y=8 for the top edge and y=11 for the tip, three pixels lower.
                mpoint1 = New PointF(Width - 13, (Height - 5) \ 2)
                mPoint2 = New PointF(Width - 6, (Height - 5) \ 2)
                mPoint3 = New PointF(Width - 9, (Height + 2) \ 2)
                mPath.AddLine(mpoint1, mPoint2)
                mPath.AddLine(mPoint2, mPoint3)
                gfx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                ' The arrow changes colour while the list is open.
                If Me.DroppedDown Then
                    gfx.FillPath(SystemBrushes.HighlightText, mPath)
                Else
                    gfx.FillPath(SystemBrushes.ControlText, mPath)
                End If
                mPath.Dispose()
                gfx.Dispose()
                windowPen.Dispose()
                borderPen.Dispose()
                boxBrush.Dispose()
                boxPen.Dispose()
        End Select
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        MyBase.OnMouseEnter(e)
        If m_Flat = False Then Return
        BorderColor = SystemColors.ControlDark
        BoxColor = SystemColors.Highlight
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        MyBase.OnMouseLeave(e)
        ' While the control has focus, the highlighted colours stay after the mouse leaves;
        ' OnLostFocus resets them later.
        If Me.Focused Then Return
        If m_Flat = False Then Return
        BorderColor = SystemColors.Window
        BoxColor = SystemColors.Control
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)
        ' Losing focus always restores the resting colours, even if the mouse is still over the
        ' control.
        If m_Flat = False Then Return
        BorderColor = SystemColors.Window
        BoxColor = SystemColors.Control
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        If m_Flat = False Then Return
        BorderColor = SystemColors.ControlDark
        BoxColor = SystemColors.Highlight
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseHover(ByVal e As System.EventArgs)
        MyBase.OnMouseHover(e)
        If m_Flat = False Then Return
        BorderColor = SystemColors.ControlDark
        BoxColor = SystemColors.Highlight
        Me.Invalidate()
    End Sub
End Class
