<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTest))
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.lbl = New System.Windows.Forms.Label()
        Me.btnColor = New System.Windows.Forms.Button()
        Me.btnTitle = New System.Windows.Forms.Button()
        Me.btnCompleted = New System.Windows.Forms.Button()
        Me.btnFailed = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.lblHeading = New System.Windows.Forms.Label()
        Me.stat = New Vista_GUI.StatusList()
        Me.StatusItem1 = New Vista_GUI.StatusItem(Me.components)
        Me.StatusItem2 = New Vista_GUI.StatusItem(Me.components)
        Me.StatusItem3 = New Vista_GUI.StatusItem(Me.components)
        Me.StatusItem4 = New Vista_GUI.StatusItem(Me.components)
        Me.StatusItem5 = New Vista_GUI.StatusItem(Me.components)
        Me.StatusItem6 = New Vista_GUI.StatusItem(Me.components)
        Me.SuspendLayout()
        '
        'tmr
        '
        Me.tmr.Interval = 1000
        '
        'lbl
        '
        Me.lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl.AutoSize = True
        Me.lbl.Location = New System.Drawing.Point(49, 314)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(0, 13)
        Me.lbl.TabIndex = 1
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnColor
        '
        Me.btnColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnColor.Location = New System.Drawing.Point(301, 149)
        Me.btnColor.Name = "btnColor"
        Me.btnColor.Size = New System.Drawing.Size(107, 23)
        Me.btnColor.TabIndex = 3
        Me.btnColor.Text = "Change Line Color"
        Me.btnColor.UseVisualStyleBackColor = True
        '
        'btnTitle
        '
        Me.btnTitle.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTitle.Location = New System.Drawing.Point(301, 120)
        Me.btnTitle.Name = "btnTitle"
        Me.btnTitle.Size = New System.Drawing.Size(107, 23)
        Me.btnTitle.TabIndex = 4
        Me.btnTitle.Text = "Toggle Title"
        Me.btnTitle.UseVisualStyleBackColor = True
        '
        'btnCompleted
        '
        Me.btnCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCompleted.Location = New System.Drawing.Point(301, 178)
        Me.btnCompleted.Name = "btnCompleted"
        Me.btnCompleted.Size = New System.Drawing.Size(107, 23)
        Me.btnCompleted.TabIndex = 5
        Me.btnCompleted.Text = "Completed Image"
        Me.btnCompleted.UseVisualStyleBackColor = True
        '
        'btnFailed
        '
        Me.btnFailed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFailed.Location = New System.Drawing.Point(301, 207)
        Me.btnFailed.Name = "btnFailed"
        Me.btnFailed.Size = New System.Drawing.Size(107, 23)
        Me.btnFailed.TabIndex = 6
        Me.btnFailed.Text = "Failed Image"
        Me.btnFailed.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReset.Location = New System.Drawing.Point(301, 236)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(107, 23)
        Me.btnReset.TabIndex = 7
        Me.btnReset.Text = "Reset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "Failed.png")
        Me.img.Images.SetKeyName(1, "Tick.png")
        '
        'lblHeading
        '
        Me.lblHeading.AutoSize = True
        Me.lblHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblHeading.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeading.ForeColor = System.Drawing.Color.White
        Me.lblHeading.Location = New System.Drawing.Point(27, 18)
        Me.lblHeading.Name = "lblHeading"
        Me.lblHeading.Size = New System.Drawing.Size(253, 31)
        Me.lblHeading.TabIndex = 8
        Me.lblHeading.Text = "Status List Demonstration"
        Me.lblHeading.UseCompatibleTextRendering = True
        '
        'stat
        '
        Me.stat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.stat.BackColor = System.Drawing.Color.Transparent
        Me.stat.CompleteImage = CType(resources.GetObject("stat.CompleteImage"), System.Drawing.Image)
        Me.stat.FailedImage = CType(resources.GetObject("stat.FailedImage"), System.Drawing.Image)
        Me.stat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stat.ForeColor = System.Drawing.Color.Black
        Me.stat.ImageSize = New System.Drawing.Size(12, 12)
        Me.stat.Items.Add(Me.StatusItem1)
        Me.stat.Items.Add(Me.StatusItem2)
        Me.stat.Items.Add(Me.StatusItem3)
        Me.stat.Items.Add(Me.StatusItem4)
        Me.stat.Items.Add(Me.StatusItem5)
        Me.stat.Items.Add(Me.StatusItem6)
        Me.stat.LineColor = System.Drawing.SystemColors.ActiveBorder
        Me.stat.Location = New System.Drawing.Point(12, 97)
        Me.stat.Name = "stat"
        Me.stat.ShowTitle = True
        Me.stat.Size = New System.Drawing.Size(265, 204)
        Me.stat.TabIndex = 0
        Me.stat.Text = "Status:"
        '
        'StatusItem1
        '
        Me.StatusItem1.Maximum = CType(100, Short)
        Me.StatusItem1.Minimum = CType(0, Short)
        Me.StatusItem1.Status = Vista_GUI.StatusItem.CurrentStatus.Complete
        Me.StatusItem1.Text = "A completed item"
        Me.StatusItem1.Value = CType(0, Short)
        '
        'StatusItem2
        '
        Me.StatusItem2.Maximum = CType(100, Short)
        Me.StatusItem2.Minimum = CType(0, Short)
        Me.StatusItem2.Status = Vista_GUI.StatusItem.CurrentStatus.Failed
        Me.StatusItem2.Text = "An item that failed"
        Me.StatusItem2.Value = CType(0, Short)
        '
        'StatusItem3
        '
        Me.StatusItem3.Maximum = CType(100, Short)
        Me.StatusItem3.Minimum = CType(0, Short)
        Me.StatusItem3.Status = Vista_GUI.StatusItem.CurrentStatus.Running
        Me.StatusItem3.Text = "A running task"
        Me.StatusItem3.Value = CType(34, Short)
        '
        'StatusItem4
        '
        Me.StatusItem4.Maximum = CType(100, Short)
        Me.StatusItem4.Minimum = CType(0, Short)
        Me.StatusItem4.Status = Vista_GUI.StatusItem.CurrentStatus.Pending
        Me.StatusItem4.Text = "A pending task"
        Me.StatusItem4.Value = CType(0, Short)
        '
        'StatusItem5
        '
        Me.StatusItem5.Maximum = CType(100, Short)
        Me.StatusItem5.Minimum = CType(0, Short)
        Me.StatusItem5.Status = Vista_GUI.StatusItem.CurrentStatus.Pending
        Me.StatusItem5.Text = "Selected in designer"
        Me.StatusItem5.Value = CType(0, Short)
        '
        'StatusItem6
        '
        Me.StatusItem6.Maximum = CType(100, Short)
        Me.StatusItem6.Minimum = CType(0, Short)
        Me.StatusItem6.Status = Vista_GUI.StatusItem.CurrentStatus.Pending
        Me.StatusItem6.Text = ""
        Me.StatusItem6.Value = CType(0, Short)
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(420, 336)
        Me.Controls.Add(Me.lblHeading)
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.btnFailed)
        Me.Controls.Add(Me.btnCompleted)
        Me.Controls.Add(Me.btnTitle)
        Me.Controls.Add(Me.btnColor)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.stat)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Interface Controls - StatusList"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stat As Vista_GUI.StatusList
    Friend WithEvents StatusItem1 As Vista_GUI.StatusItem
    Friend WithEvents StatusItem3 As Vista_GUI.StatusItem
    Friend WithEvents StatusItem2 As Vista_GUI.StatusItem
    Friend WithEvents StatusItem4 As Vista_GUI.StatusItem
    Friend WithEvents tmr As System.Windows.Forms.Timer
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents btnColor As System.Windows.Forms.Button
    Friend WithEvents btnTitle As System.Windows.Forms.Button
    Friend WithEvents btnCompleted As System.Windows.Forms.Button
    Friend WithEvents btnFailed As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents img As System.Windows.Forms.ImageList
    Friend WithEvents lblHeading As System.Windows.Forms.Label
    Friend WithEvents StatusItem5 As Vista_GUI.StatusItem
    Friend WithEvents StatusItem6 As Vista_GUI.StatusItem

End Class
