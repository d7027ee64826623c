Imports System.ComponentModel
Imports System.ComponentModel.Design.Serialization
Imports System.Reflection
Imports Vista_GUI.StatusItem.CurrentStatus

''' <summary>
''' Lists are rendered off screen with DrawToBitmap, and pixels of chosen colours are counted inside
''' each item's Bounds.
''' </summary>
Public Class StatusListTests

    ' A list as frmTest builds it: the items are added first, then their properties are set.
    Private Shared Function NewList(ByVal ParamArray statuses() As StatusItem.CurrentStatus) As StatusList
        ' A white background makes every non-white pixel something the list drew. ImageSize of 12
        ' makes the 16-pixel squares scale down when drawn.
        Dim list As New StatusList With {.BackColor = Color.White, .Size = New Size(200, 150), .Text = "Status:", .ImageSize = New Size(12, 12)}
        For Each status As StatusItem.CurrentStatus In statuses
            Dim item As New StatusItem()
            list.Items.Add(item)
            item.Status = status
            item.Text = status.ToString()
        Next
        Return list
    End Function

    ''' <summary>
    ''' A solid square keeps its colour in the inside when it is scaled to ImageSize, so pixel
    ''' counts can find it.
    ''' </summary>
    Private Shared Function Square(ByVal c As Color) As Bitmap
        Dim b As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(c)
        End Using
        Return b
    End Function

    Private Shared Function Render(ByVal list As StatusList) As Bitmap
        Dim b As New Bitmap(list.Width, list.Height)
        ' DrawToBitmap runs the control's paint into the bitmap without the list being shown on
        ' screen.
        list.DrawToBitmap(b, New Rectangle(Point.Empty, list.Size))
        Return b
    End Function

    Private Shared Function Count(ByVal b As Bitmap, ByVal c As Color, ByVal area As Rectangle) As Integer
        Dim n As Integer = 0
        For y As Integer = area.Top To area.Bottom - 1
            For x As Integer = area.Left To area.Right - 1
                ' Colours are compared by ARGB, so a pixel read back matches the named colour it
                ' was drawn with. Right and Bottom are exclusive, so the loop covers exactly the
                ' area.
                If b.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>
    ''' Both bitmaps come from rendering the same list, so they have the same size.
    ''' </summary>
    Private Shared Function Differs(ByVal a As Bitmap, ByVal b As Bitmap) As Boolean
        For y As Integer = 0 To a.Height - 1
            For x As Integer = 0 To a.Width - 1
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub DrawsStatusImagesAndLineColor()
        Dim list As StatusList = NewList(Complete, Failed, Pending)
        list.CompleteImage = Square(Color.Lime)
        list.FailedImage = Square(Color.Red)
        list.LineColor = Color.Blue
        Dim all As New Rectangle(Point.Empty, list.Size)
        Dim shot As Bitmap = Render(list)
        ' Lime must show only in the Complete row and red only in the Failed row. The Pending row
        ' gets no icon at all.
        Assert.True(Count(shot, Color.Lime, list.Items(0).Bounds) > 0)
        Assert.True(Count(shot, Color.Red, list.Items(1).Bounds) > 0)
        Assert.Equal(0, Count(shot, Color.Lime, list.Items(1).Bounds) + Count(shot, Color.Red, list.Items(2).Bounds) + Count(shot, Color.Lime, list.Items(2).Bounds))
        ' Blue can only come from the line under the title.
        Assert.True(Count(shot, Color.Blue, all) > 0)

        list.LineColor = Color.Magenta
        list.CompleteImage = Square(Color.Cyan)
        shot = Render(list)
        ' After the setters run, no pixel of the old line colour or the old complete image is
        ' left.
        Assert.Equal(0, Count(shot, Color.Blue, all) + Count(shot, Color.Lime, all))
        Assert.True(Count(shot, Color.Magenta, all) > 0)
        Assert.True(Count(shot, Color.Cyan, list.Items(0).Bounds) > 0)
    End Sub

    <Fact>
    Public Sub ShowTitleOffHidesTitleAndLine()
        Dim list As StatusList = NewList()
        Dim all As New Rectangle(Point.Empty, list.Size)
        ' The title text and the line make some pixels non-white. With both hidden and no items,
        ' every pixel stays white.
        Assert.True(Count(Render(list), Color.White, all) < all.Width * all.Height)
        list.ShowTitle = False
        Assert.Equal(all.Width * all.Height, Count(Render(list), Color.White, all))
    End Sub

    <Fact>
    Public Sub RunningItemShowsProgressOfValue()
        Dim list As StatusList = NewList(Running)
        ' A new item keeps Minimum 0 and Maximum 100, as ItemIgnoresOutOfRangeSettings shows. So
        ' the text reads "(34%)" here and "(80%)" after the change below.
        list.Items(0).Value = 34
        Dim first As Bitmap = Render(list)
        list.Items(0).Value = 80
        Assert.True(Differs(first, Render(list)))

        ' A pending item shows its text alone, whatever its Value.
        list.Items(0).Status = Pending
        first = Render(list)
        list.Items(0).Value = 34
        Assert.False(Differs(first, Render(list)))
    End Sub

    <Fact>
    Public Sub ItemsAddRemoveContainsIndexOf()
        Dim list As StatusList = NewList(Pending)
        ' The control needs a handle before Invalidate raises Invalidated, so the counter below
        ' can see redraws.
        list.CreateControl()
        Dim redraws As Integer = 0
        AddHandler list.Invalidated, Sub() redraws += 1
        Dim item As New StatusItem()
        ' Add returns the index of the new item, which is 1 after the item already in the list.
        Assert.Equal(1, list.Items.Add(item))
        Assert.True(redraws > 0)
        Assert.Same(item, list.Items(1))
        Assert.True(list.Items.Contains(item))
        Assert.Equal(1S, list.Items.IndexOf(item))

        redraws = 0
        item.Text = "Changed after Add"
        Assert.True(redraws > 0)

        redraws = 0
        list.Items.Remove(item)
        Assert.True(redraws > 0)
        Assert.False(list.Items.Contains(item))
        ' IndexOf gives a Short, and -1 for an item that is not in the list.
        Assert.Equal(-1S, list.Items.IndexOf(item))
        Assert.Equal(1, list.Items.Count)

        ' A removed item can still be changed, and no longer redraws the list.
        redraws = 0
        item.Status = Running
        item.Value = 50
        item.Text = "Changed after Remove"
        Assert.Equal(0, redraws)
    End Sub

    <Fact>
    Public Sub ItemIgnoresOutOfRangeSettings()
        Dim item As New StatusItem()
        ' Out-of-range values are ignored rather than clamped. Setting 150 leaves Minimum at 0, -5
        ' leaves Maximum at 100, and a Value of 101 keeps 0 instead of becoming 100.
        item.Minimum = 150
        Assert.Equal(0S, item.Minimum)
        item.Maximum = -5
        Assert.Equal(100S, item.Maximum)
        item.Value = 101
        Assert.Equal(0S, item.Value)
        item.Value = 100
        Assert.Equal(100S, item.Value)
        item.Value = -1
        Assert.Equal(100S, item.Value)
    End Sub

    <Fact>
    Public Sub ConverterDescribesParameterlessConstructorAsIncomplete()
        ' The designer uses this converter to write code that builds an item. IsComplete being
        ' False means the constructor alone does not restore the item, so its properties must also
        ' be written, and Invoke still builds one through the parameterless constructor.
        Dim converter As TypeConverter = TypeDescriptor.GetConverter(GetType(StatusItem))
        Assert.True(converter.CanConvertTo(GetType(InstanceDescriptor)))
        Dim descriptor As InstanceDescriptor = CType(converter.ConvertTo(New StatusItem(), GetType(InstanceDescriptor)), InstanceDescriptor)
        Assert.Empty(CType(descriptor.MemberInfo, ConstructorInfo).GetParameters())
        Assert.False(descriptor.IsComplete)
        Assert.IsType(Of StatusItem)(descriptor.Invoke())
    End Sub

End Class
