''' <summary>
''' Demo form that runs the items of the StatusList named stat one after another on a timer. The
''' field i holds the current item's progress, index is the item running, and Failed counts items
''' marked failed. Each tick marks the current item Running and sets its Value to i. The item at
''' index 1 is set Failed once i passes 50, and any other item is set Complete when i reaches 100.
''' Reset zeroes the fields, restores the images, line colour and title, and restarts the timer.
''' </summary>
Public Class frmTest
    Dim i As Short = 0
    Dim index As Short = 0
    Dim Failed As Short = 0


    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' The tick interval drops from 20 ms to 10 ms after the halfway point.
        If i > 50 Then tmr.Interval = 10 Else tmr.Interval = 20
        stat.Items(index).Status = StatusItem.CurrentStatus.Running
        stat.Items(index).Value = i

        i += 1

        ' Only the second item fails: on the tick that takes i to 51 it is marked Failed and
        ' counted, and the next item starts from 0.
        If i > 50 And index = 1 Then
            stat.Items(index).Status = StatusItem.CurrentStatus.Failed
            index += 1
            Failed += 1
            i = 0
        End If

        ' Value is set before i is incremented, so the last value an item shows is 99 before its
        ' status becomes Complete.
        If i = 100 Then
            stat.Items(index).Status = StatusItem.CurrentStatus.Complete
            index += 1
            i = 0
            ' Once index passes the last item, the run stops and the label reports the Failed
            ' count.
            If index > stat.Items.Count - 1 Then
                lbl.Text = "Tasks have completed, " & Failed & " task failed"
                tmr.Stop()
                tmr.Enabled = False
            End If
        End If
    End Sub

    Private Sub frmTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Reset()
    End Sub

    Private Sub btnTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTitle.Click
        If stat.ShowTitle Then
            stat.ShowTitle = False
        Else
            stat.ShowTitle = True
        End If
    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click
        Dim dlg As New ColorDialog()


        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            stat.LineColor = dlg.Color
        End If
    End Sub

    Private Sub btnCompleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompleted.Click
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "Images|*.gif;*.jpg;*.png"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The old image is disposed only after the new one is assigned, so the control is not
            ' left holding it.
            Dim old As Image = stat.CompleteImage
            stat.CompleteImage = Image.FromFile(dlg.FileName)
            old.Dispose()
        End If
    End Sub

    Private Sub btnFailed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFailed.Click
        Dim dlg As New OpenFileDialog()
        dlg.Filter = "Images|*.gif;*.jpg;*.png"
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim old As Image = stat.FailedImage
            stat.FailedImage = Image.FromFile(dlg.FileName)
            old.Dispose()
        End If
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Me.Reset()
    End Sub

    Public Sub Reset()
        ' Each Status assignment makes that item ask the list to redraw.
        For Each s As StatusItem In stat.Items
            s.Status = StatusItem.CurrentStatus.Pending
        Next
        i = 0
        index = 0
        Failed = 0
        If stat.FailedImage IsNot Nothing Then stat.FailedImage.Dispose()
        If stat.CompleteImage IsNot Nothing Then stat.CompleteImage.Dispose()
        ' The images at positions 0 and 1 of the ImageList become the failed and complete images.
        stat.FailedImage = img.Images(0)
        stat.CompleteImage = img.Images(1)
        stat.LineColor = Color.Silver
        stat.ShowTitle = True
        lbl.Text = ""
        tmr.Enabled = True
        tmr.Start()
    End Sub

    Private Sub stat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stat.Click

    End Sub
End Class
