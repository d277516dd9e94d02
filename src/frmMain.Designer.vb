<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
    Me.picNext = New System.Windows.Forms.PictureBox
    Me.picBack = New System.Windows.Forms.PictureBox
    Me.pic1 = New System.Windows.Forms.PictureBox
    Me.TimerStart = New System.Windows.Forms.Timer
    Me.pic2 = New System.Windows.Forms.PictureBox
    Me.picEnd = New System.Windows.Forms.PictureBox
    Me.SuspendLayout()
    '
    'picNext
    '
    Me.picNext.BackColor = System.Drawing.Color.Gray
    Me.picNext.Image = CType(resources.GetObject("picNext.Image"), System.Drawing.Image)
    Me.picNext.Location = New System.Drawing.Point(71, 243)
    Me.picNext.Name = "picNext"
    Me.picNext.Size = New System.Drawing.Size(48, 48)
    Me.picNext.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    '
    'picBack
    '
    Me.picBack.BackColor = System.Drawing.Color.Gray
    Me.picBack.Image = CType(resources.GetObject("picBack.Image"), System.Drawing.Image)
    Me.picBack.Location = New System.Drawing.Point(4, 243)
    Me.picBack.Name = "picBack"
    Me.picBack.Size = New System.Drawing.Size(48, 48)
    Me.picBack.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    '
    'pic1
    '
    Me.pic1.BackColor = System.Drawing.Color.White
    Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
    Me.pic1.Location = New System.Drawing.Point(7, 8)
    Me.pic1.Name = "pic1"
    Me.pic1.Size = New System.Drawing.Size(112, 216)
    Me.pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'TimerStart
    '
    Me.TimerStart.Interval = 500
    '
    'pic2
    '
    Me.pic2.BackColor = System.Drawing.Color.White
    Me.pic2.Image = CType(resources.GetObject("pic2.Image"), System.Drawing.Image)
    Me.pic2.Location = New System.Drawing.Point(125, 8)
    Me.pic2.Name = "pic2"
    Me.pic2.Size = New System.Drawing.Size(106, 217)
    Me.pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
    '
    'picEnd
    '
    Me.picEnd.BackColor = System.Drawing.Color.Gray
    Me.picEnd.Image = CType(resources.GetObject("picEnd.Image"), System.Drawing.Image)
    Me.picEnd.Location = New System.Drawing.Point(143, 243)
    Me.picEnd.Name = "picEnd"
    Me.picEnd.Size = New System.Drawing.Size(48, 48)
    Me.picEnd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    '
    'frmMain
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.BackColor = System.Drawing.Color.Gray
    Me.ClientSize = New System.Drawing.Size(240, 294)
    Me.Controls.Add(Me.picEnd)
    Me.Controls.Add(Me.pic2)
    Me.Controls.Add(Me.pic1)
    Me.Controls.Add(Me.picBack)
    Me.Controls.Add(Me.picNext)
    Me.Name = "frmMain"
    Me.Text = "K-Matic Dual View"
    Me.TopMost = True
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents picNext As System.Windows.Forms.PictureBox
  Friend WithEvents picBack As System.Windows.Forms.PictureBox
  Friend WithEvents pic1 As System.Windows.Forms.PictureBox
  Friend WithEvents TimerStart As System.Windows.Forms.Timer
  Friend WithEvents pic2 As System.Windows.Forms.PictureBox
  Friend WithEvents picEnd As System.Windows.Forms.PictureBox

End Class
