Public Class frmMain

  ''' <summary>
  ''' When true, Resize stacks pic1 and pic2 on the same full-width area, so Visible decides which
  ''' sketch shows. When false, they sit side by side. It is set true off-PC at load and by either
  ''' navigation click, and nothing here clears it.
  ''' </summary>
  Private _bShowSingle As Boolean = False

  Public Shared Sub Main()
    Application.Run(My.Forms.frmMain)
  End Sub

  ''' <summary>
  ''' Writes "Left,Top" or "Left,Top,Width,Height" (e.g. "10,20,800,600") under the key "WINDOW-"
  ''' plus the form name, in the comma format RestoreWindowLocation parses.
  ''' </summary>
  Public Shared Sub SaveWindowLocation(ByVal f As Form, ByVal sConfig As String, ByVal bIncludeSize As Boolean)
    Dim sWinLoc As String = f.Left.ToString & "," & f.Top.ToString
    If bIncludeSize Then
      sWinLoc &= "," & f.Width & "," & f.Height.ToString
    End If
    pelritoUtils.SetSetting("WINDOW-" & f.Name, sWinLoc, sConfig)
  End Sub

  Public Shared Function RestoreWindowLocation(ByVal f As Form, ByVal sConfig As String) As Boolean
    ' Read the last saved position of a form from the configuration file
    ' Return true if the value was read from the config file.
    Dim sWinLoc As String = pelritoUtils.GetSetting("WINDOW-" & f.Name, sConfig, -1)
    ' A value without a comma, such as a missing setting, leaves the form where it is.
    If sWinLoc.Contains(",") = False Then
      Return False
    End If
    f.Left = pelritoUtils.getCSVFieldI(0, sWinLoc, ",")
    f.Top = pelritoUtils.getCSVFieldI(1, sWinLoc, ",")
    ' More than two commas means the size was saved as well. "10,20" has one comma, so only the
    ' position is restored.
    If pelritoUtils.getCharCount(sWinLoc, ",") > 2 Then
      f.Width = pelritoUtils.getCSVFieldI(2, sWinLoc, ",")
      f.Height = pelritoUtils.getCSVFieldI(3, sWinLoc, ",")
    End If
    Return True
  End Function

  Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
    ' Size is always saved, even when running off-PC where Load does not restore it.
    SaveWindowLocation(Me, pelritoUtils.GetMyDaldarixFolder() & "\K-Windows.txt", True)
  End Sub

  Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim iBottomSpace As Integer
    ' On a PC both sketches are shown side by side with smaller buttons. Otherwise only the first
    ' sketch is shown, with larger buttons and less bottom margin.
    If pelritoUtils.isPC() Then
      Me.Text = "Dual View"
      RestoreWindowLocation(Me, pelritoUtils.GetMyDaldarixFolder() & "\K-Windows.txt")
      picBack.Width = 48
      iBottomSpace = 48
    Else
      picBack.Width = 64
      iBottomSpace = 8
      _bShowSingle = True
      Me.Text = "Sketch 1"
      pic2.Visible = False
    End If
    picBack.Height = picBack.Width
    picNext.Height = picBack.Width
    picEnd.Height = picBack.Width
    picNext.Width = picBack.Width
    picEnd.Width = picBack.Width
    ' Buttons are square and one button-width apart. With width 48, picNext starts 96 to the right
    ' of picBack.
    picNext.Left = picBack.Left + picBack.Width * 2
    picEnd.Left = picNext.Left + picBack.Width * 2
    ' Resize sizes the images from picBack.Top, so the button row must be placed before any Resize
    ' runs.
    picBack.Top = Me.Height - picBack.Height - iBottomSpace
    picNext.Top = picBack.Top
    picEnd.Top = picBack.Top
    TimerStart.Enabled = True
  End Sub

  Private Sub LoadDualImage(ByVal pic As PictureBox, ByVal sFile As String)
    If System.IO.File.Exists(sFile) = False Then
        Return
    End If
    pic.SizeMode = PictureBoxSizeMode.StretchImage
    pic.Image = New System.Drawing.Bitmap(sFile)
  End Sub

  Private Sub TimerStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerStart.Tick
    ' Disabling first makes the image load run only once after Load.
    TimerStart.Enabled = False
    LoadDualImage(pic1, pelritoUtils.GetTempFolder & "\Dual1.JPG")
    LoadDualImage(pic2, pelritoUtils.GetTempFolder & "\Dual2.JPG")
    Me.TopMost = True
    frmMain_Resize(sender, e)
  End Sub

  Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    If _bShowSingle Then
      pic1.Width = Me.Width - pic1.Left * 2
      pic1.Height = picBack.Top - pic1.Top * 2
      pic2.Size = pic1.Size
      pic2.Location = pic1.Location
    Else
      ' Width / 2 is a Double rounded on assignment. For width 801 and Left 8: 400.5 - 16 = 384.5,
      ' which becomes 384.
      pic1.Width = (Me.Width / 2) - pic1.Left * 2
      pic1.Height = picBack.Top - pic1.Top * 2
      pic2.Width = pic1.Width + pic1.Left
      pic2.Height = pic1.Height
      pic2.Left = (Me.Width / 2)
    End If
  End Sub

  Private Sub picNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picNext.Click
    _bShowSingle = True
    frmMain_Resize(sender, e)
    Me.Text = "Sketch 2  (Downstream)"
    pic1.Visible = False
    pic2.Visible = True
  End Sub

  Private Sub picBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picBack.Click
    _bShowSingle = True
    frmMain_Resize(sender, e)
    Me.Text = "Sketch 1 (Upstream)"
    pic2.Visible = False
    pic1.Visible = True
  End Sub

  Private Sub picEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEnd.Click
    ' Closing the form raises Closing, which saves the window position and size.
    Me.Close()
  End Sub
End Class
