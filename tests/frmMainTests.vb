<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's jobs, through frmMain as Sub Main starts it. Needs an X display.
''' </summary>
Public Class frmMainTests

  ''' <summary>
  ''' This is the program's real settings file, so the test that uses it deletes it before and
  ''' after.
  ''' </summary>
  Private ReadOnly _sSettings As String = pelritoUtils.GetMyDaldarixFolder() & "\K-Windows.txt"
  Private ReadOnly _sDual1 As String = pelritoUtils.GetTempFolder() & "\Dual1.JPG"
  Private ReadOnly _sDual2 As String = pelritoUtils.GetTempFolder() & "\Dual2.JPG"

  ' Shows the form and lets its 500 ms start timer run.
  Private Shared Function StartForm() As frmMain
    Dim f As New frmMain
    f.Show()
    Dim tEnd As Date = Now.AddSeconds(5)
    ' DoEvents lets the timer tick; the wait ends once the timer disables itself or after five
    ' seconds, and the form is returned either way.
    While f.TimerStart.Enabled AndAlso Now < tEnd
      Application.DoEvents()
      Threading.Thread.Sleep(20)
    End While
    Return f
  End Function

  Private Shared Sub ClickOn(ByVal c As Control)
    ' OnClick is protected, so it is called through reflection to raise Click as a user click
    ' would; DoEvents then runs what the handler queued.
    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    Application.DoEvents()
  End Sub

  <Fact>
  Public Sub SavedWindowLocationComesBack()
    Dim sConfig As String = IO.Path.GetTempFileName()
    ' GetTempFileName creates the file, so it is deleted to start with no settings at all.
    IO.File.Delete(sConfig)
    Try
      Dim f As New Form With {.Name = "frmOne", .Left = 10, .Top = 20, .Width = 300, .Height = 200}
      Assert.False(frmMain.RestoreWindowLocation(f, sConfig))
      Dim other As New Form With {.Name = "frmOther", .Left = 5, .Top = 6}
      frmMain.SaveWindowLocation(other, sConfig, False)
      ' A line for another form does not count, and a failed restore leaves the bounds alone.
      Assert.False(frmMain.RestoreWindowLocation(f, sConfig))
      Assert.Equal(10, f.Left)

      ' Saved with True, all four bounds come back; saved with False, only the position comes
      ' back, so the later restore keeps the 250 by 220 size, and that save rewrites the frmOne
      ' line in place after frmOther's.
      frmMain.SaveWindowLocation(f, sConfig, True)
      f.SetBounds(1, 2, 150, 120)
      Assert.True(frmMain.RestoreWindowLocation(f, sConfig))
      Assert.Equal(New Drawing.Rectangle(10, 20, 300, 200), f.Bounds)

      f.SetBounds(30, 40, 150, 120)
      frmMain.SaveWindowLocation(f, sConfig, False)
      f.SetBounds(0, 0, 250, 220)
      Assert.True(frmMain.RestoreWindowLocation(f, sConfig))
      Assert.Equal(New Drawing.Rectangle(30, 40, 250, 220), f.Bounds)
      Assert.Equal({"WINDOW-frmOther=5,6", "WINDOW-frmOne=30,40"}, IO.File.ReadAllLines(sConfig))
    Finally
      IO.File.Delete(sConfig)
    End Try
  End Sub

  <Fact>
  Public Sub StartShowsBothPicturesStretched()
    Using bmp As New Drawing.Bitmap(20, 30)
      bmp.Save(_sDual1, Drawing.Imaging.ImageFormat.Jpeg)
    End Using
    ' Dual1 is a 20 by 30 picture and Dual2 is missing, which the form answers with a centred 1 by
    ' 1 image in pic2.
    IO.File.Delete(_sDual2)
    Dim f As frmMain = StartForm()
    Try
      Assert.Equal("Dual View", f.Text)
      Assert.Equal(PictureBoxSizeMode.StretchImage, f.pic1.SizeMode)
      Assert.Equal(New Drawing.Size(20, 30), f.pic1.Image.Size)
      Assert.Equal(PictureBoxSizeMode.CenterImage, f.pic2.SizeMode)
      Assert.Equal(New Drawing.Size(1, 1), f.pic2.Image.Size)
    Finally
      f.Dispose()
      IO.File.Delete(_sDual1)
    End Try
  End Sub

  <Fact>
  Public Sub NextAndBackShowOneSketch()
    Dim f As frmMain = StartForm()
    Try
      ClickOn(f.picNext)
      Assert.Equal("Sketch 2  (Downstream)", f.Text)
      Assert.False(f.pic1.Visible)
      Assert.True(f.pic2.Visible)
      ClickOn(f.picBack)
      Assert.Equal("Sketch 1 (Upstream)", f.Text)
      Assert.True(f.pic1.Visible)
      Assert.False(f.pic2.Visible)
    Finally
      f.Dispose()
    End Try
  End Sub

  <Fact>
  Public Sub EndSavesThePlaceTheNextStartTakes()
    ' With no settings file, the first start uses its defaults; picEnd saves all four bounds
    ' before disposing the form, and the second start takes them up.
    IO.File.Delete(_sSettings)
    Try
      Dim f As frmMain = StartForm()
      f.SetBounds(60, 70, 330, 350)
      ClickOn(f.picEnd)
      Assert.True(f.IsDisposed)
      Assert.Equal({"WINDOW-frmMain=60,70,330,350"}, IO.File.ReadAllLines(_sSettings))
      Using f2 As frmMain = StartForm()
        Assert.Equal(New Drawing.Rectangle(60, 70, 330, 350), f2.Bounds)
      End Using
    Finally
      IO.File.Delete(_sSettings)
    End Try
  End Sub
End Class
