Imports System.ComponentModel

''' <summary>
''' A list of tasks, each drawn in its own row with an icon for its status, under a title and a line.
''' </summary>
Public Class StatusList
    Inherits Control

    Private _items As StatusCollection
    Private _completeImage As Image
    Private _failedImage As Image
    Private _imageSize As New Size(16, 16)
    Private _lineColor As Color = Color.Silver
    Private _showTitle As Boolean = True

    Public Sub New()
        SetStyle(ControlStyles.SupportsTransparentBackColor, True)
        _items = New StatusCollection(Me)
    End Sub

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property Items() As StatusCollection
        Get
            Return _items
        End Get
    End Property

    <Category("Appearance")> Public Property CompleteImage() As Image
        Get
            Return _completeImage
        End Get
        Set(ByVal value As Image)
            _completeImage = value
            DrawItems()
        End Set
    End Property

    <Category("Appearance")> Public Property FailedImage() As Image
        Get
            Return _failedImage
        End Get
        Set(ByVal value As Image)
            _failedImage = value
            DrawItems()
        End Set
    End Property

    <Category("Appearance")> Public Property ImageSize() As Size
        Get
            Return _imageSize
        End Get
        Set(ByVal value As Size)
            _imageSize = value
            DrawItems()
        End Set
    End Property

    <Category("Appearance")> Public Property LineColor() As Color
        Get
            Return _lineColor
        End Get
        Set(ByVal value As Color)
            _lineColor = value
            DrawItems()
        End Set
    End Property

    <Category("Appearance")> Public Property ShowTitle() As Boolean
        Get
            Return _showTitle
        End Get
        Set(ByVal value As Boolean)
            _showTitle = value
            DrawItems()
        End Set
    End Property

    ''' <summary>
    ''' Lays out one row per item, below the title and its line when they show, and repaints.
    ''' </summary>
    Friend Sub DrawItems()
        ' Each row is as tall as the taller of the text and the icon, plus 4 pixels of padding.
        ' For example, a font height of 15 with a 16×16 ImageSize gives rows 20 pixels high.
        Dim rowHeight As Integer = Math.Max(Font.Height, ImageSize.Height) + 4
        Dim top As Integer = 0
        ' The title takes the font height plus 6 pixels. OnPaint draws the line at Font.Height +
        ' 2, so the first row starts 4 pixels below the line. With a font height of 15, the line
        ' is at y = 17 and the rows start at y = 21.
        If ShowTitle Then top = Font.Height + 6
        For Each s As StatusItem In Items
            ' Each row spans the control's width as it is at this call, and OnPaint reads these
            ' Bounds to place the icon and the text.
            s.Bounds = New Rectangle(0, top, Width, rowHeight)
            top += rowHeight
        Next
        ' Bounds are set before the repaint is requested, so the next OnPaint sees the new layout.
        Invalidate()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        MyBase.OnTextChanged(e)
        ' Text is drawn as the title, so a change must lay out the rows and repaint.
        DrawItems()
    End Sub

    Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
        MyBase.OnFontChanged(e)
        ' The font height sets both the title offset and the row height, so every row's Bounds
        ' change.
        DrawItems()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        Using textBrush As New SolidBrush(ForeColor)
            If ShowTitle Then
                g.DrawString(Text, Font, textBrush, 0, 0)
                Using linePen As New Pen(LineColor)
                    g.DrawLine(linePen, 0, Font.Height + 2, Width, Font.Height + 2)
                End Using
            End If
            For Each s As StatusItem In Items
                Dim icon As Image = Nothing
                ' Only Complete and Failed get an icon. Any other status leaves icon as Nothing,
                ' so no image is drawn, but the text still starts after the icon area and stays in
                ' line with the other rows.
                If s.Status = StatusItem.CurrentStatus.Complete Then icon = CompleteImage
                If s.Status = StatusItem.CurrentStatus.Failed Then icon = FailedImage
                If icon IsNot Nothing Then
                    ' The icon is drawn scaled to ImageSize and centred vertically in the row. A
                    ' 20-pixel row with a 16-pixel image starts 2 pixels down.
                    g.DrawImage(icon, s.Bounds.X + 2, s.Bounds.Y + (s.Bounds.Height - ImageSize.Height) \ 2, ImageSize.Width, ImageSize.Height)
                End If
                Dim line As String = s.Text
                If s.Status = StatusItem.CurrentStatus.Running Then
                    ' Taking the larger of 1 and the span keeps the division below from dividing
                    ' by zero when Maximum equals Minimum.
                    Dim range As Integer = Math.Max(1, CInt(s.Maximum) - s.Minimum)
                    ' The multiplication runs before the integer division, which truncates. With
                    ' Minimum 0 and Maximum 3, a Value of 1 gives 100 \ 3 = "(33%)".
                    line &= " (" & (CInt(s.Value) - s.Minimum) * 100 \ range & "%)"
                End If
                ' The text starts 6 pixels after the icon's width and is centred vertically in the
                ' row.
                g.DrawString(line, Font, textBrush, s.Bounds.X + ImageSize.Width + 6, s.Bounds.Y + (s.Bounds.Height - Font.Height) \ 2)
            Next
        End Using
    End Sub

End Class
