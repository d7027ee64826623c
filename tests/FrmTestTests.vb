Imports Vista_GUI.StatusItem.CurrentStatus

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' These tests create and show real forms, pump the message loop and read Application.OpenForms.
''' The assembly attribute above therefore makes them run one at a time.
''' </summary>
Public Class FrmTestTests

    ' As the program starts it: creating and showing the form runs Load, which calls Reset.
    Private Shared Function Start() As frmTest
        Dim form As New frmTest()
        form.Show()
        Return form
    End Function

    ' Answers the modal dialog that the next click opens: types fileName, when given, into its empty
    ' ComboBox, then clicks its button captioned answer.
    Private Shared Sub Answer(ByVal answer As String, Optional ByVal fileName As String = Nothing)
        ' Answer must be called before the click that opens the dialog, because PerformClick does
        ' not return until the dialog closes. This timer then ticks inside the dialog's modal loop
        ' every 200 ms until a modal form appears.
        Dim watcher As New Timer With {.Interval = 200}
        AddHandler watcher.Tick,
            Sub()
                ' The newest open form is taken as the dialog. Until a modal one is on top, the
                ' tick returns and waits for the next interval.
                Dim dialog As Form = Application.OpenForms(Application.OpenForms.Count - 1)
                If Not dialog.Modal Then Return
                ' Disposing stops the timer, so each Answer call handles one dialog. A second
                ' dialog needs a new call.
                watcher.Dispose()
                For Each c As Control In dialog.Controls
                    ' Every empty ComboBox on the dialog gets the file name, but only when one is
                    ' given.
                    If fileName IsNot Nothing AndAlso TypeOf c Is ComboBox AndAlso c.Text = "" Then c.Text = fileName
                Next
                For Each c As Control In dialog.Controls
                    ' Every button whose caption equals answer is clicked.
                    If TypeOf c Is Button AndAlso c.Text = answer Then CType(c, Button).PerformClick()
                Next
            End Sub
        watcher.Start()
    End Sub

    <Fact>
    Public Sub LoadStartsTheRunFromPending()
        ' The form is built without Start so both images can be cleared before Show runs Load. The
        ' checks below then show that Load sets them again.
        Using form As New frmTest()
            form.stat.FailedImage = Nothing
            form.stat.CompleteImage = Nothing
            form.Show()
            Assert.Equal(6, form.stat.Items.Count)
            For Each item As StatusItem In form.stat.Items
                Assert.Equal(Pending, item.Status)
            Next
            ' The centre pixels of the first two images in img must differ. Otherwise the two
            ' comparisons that follow could not tell which image went to which property.
            Dim failedImage As Bitmap = CType(form.img.Images(0), Bitmap)
            Dim tickImage As Bitmap = CType(form.img.Images(1), Bitmap)
            Assert.NotEqual(failedImage.GetPixel(8, 8), tickImage.GetPixel(8, 8))
            Assert.Equal(failedImage.GetPixel(8, 8), CType(form.stat.FailedImage, Bitmap).GetPixel(8, 8))
            Assert.Equal(tickImage.GetPixel(8, 8), CType(form.stat.CompleteImage, Bitmap).GetPixel(8, 8))
            Assert.True(form.stat.ShowTitle)
            Assert.True(form.tmr.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RunEndsWithOneFailedTask()
        Using form As frmTest = Start()
            Dim watch As Stopwatch = Stopwatch.StartNew()
            ' DoEvents lets the form's timer ticks run while the test waits. The loop ends when
            ' the run stops the timer or after 120 seconds, and Sleep(1) keeps the loop from
            ' spinning flat out.
            While form.tmr.Enabled AndAlso watch.Elapsed.TotalSeconds < 120
                Application.DoEvents()
                Threading.Thread.Sleep(1)
            End While
            Assert.Equal("Tasks have completed, 1 task failed", form.lbl.Text)
            Assert.False(form.tmr.Enabled)
            For i As Integer = 0 To 5
                ' Only the item at index 1 should fail, and the other five should complete.
                Assert.Equal(If(i = 1, Failed, Complete), form.stat.Items(i).Status)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ToggleTitleHidesAndShowsTheTitle()
        Using form As frmTest = Start()
            form.btnTitle.PerformClick()
            Assert.False(form.stat.ShowTitle)
            form.btnTitle.PerformClick()
            Assert.True(form.stat.ShowTitle)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeLineColorTakesThePickedColour()
        Using form As frmTest = Start()
            ' Cancel must leave the default Silver in place.
            Answer("Cancel")
            form.btnColor.PerformClick()
            Assert.Equal(Color.Silver, form.stat.LineColor)
            Answer("OK")
            form.btnColor.PerformClick()
            ' ToArgb is compared because Color equality also compares the colour's name, and the
            ' picked colour may not carry the name Black.
            Assert.Equal(Color.Black.ToArgb(), form.stat.LineColor.ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ImageButtonsTakeThePickedFiles()
        ' A 16×16 PNG with a blue centre pixel is written to the temp folder, so the image each
        ' button loads can be recognised.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "VistaGUI-picked.png")
        Using picked As New Bitmap(16, 16)
            picked.SetPixel(8, 8, Color.Blue)
            picked.Save(file, Imaging.ImageFormat.Png)
        End Using
        Using form As frmTest = Start()
            ' Answer is armed again before each click, because the watcher disposes itself after
            ' answering one dialog.
            Answer("Open", file)
            form.btnCompleted.PerformClick()
            Assert.Equal(Color.Blue.ToArgb(), CType(form.stat.CompleteImage, Bitmap).GetPixel(8, 8).ToArgb())
            Answer("Open", file)
            form.btnFailed.PerformClick()
            Assert.Equal(Color.Blue.ToArgb(), CType(form.stat.FailedImage, Bitmap).GetPixel(8, 8).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ResetAfterARunStartsAgain()
        Using form As frmTest = Start()
            ' The timer is stopped first so the run cannot change any status while the test sets
            ' up a finished state.
            form.tmr.Stop()
            For Each item As StatusItem In form.stat.Items
                item.Status = Complete
            Next
            ' Every value set here differs from what Reset should restore, so each assertion below
            ' shows Reset acting.
            form.lbl.Text = "Tasks have completed, 1 task failed"
            form.stat.LineColor = Color.Red
            form.stat.ShowTitle = False
            form.btnReset.PerformClick()
            For Each item As StatusItem In form.stat.Items
                Assert.Equal(Pending, item.Status)
            Next
            Assert.Equal("", form.lbl.Text)
            Assert.Equal(Color.Silver, form.stat.LineColor)
            Assert.True(form.stat.ShowTitle)
            Assert.True(form.tmr.Enabled)
        End Using
    End Sub

End Class
