''' <summary>
''' Tests that Form1 writes its controls, panel heights and the Module_ShowData globals to a text
''' file when it closes and reads them back when it next loads. They also cover what Load_INI does
''' with bad lines or no file, how forms are pulled back onto the screen, and the parsing helpers.
''' Each test begins and ends by deleting the settings file.
''' </summary>
Public Class SaveLoadTests
  Implements IDisposable

  ' Save_INI and Load_INI name the file after the running exe, here the test host's
  Private ReadOnly FnIni As String = Path.Combine(Application.StartupPath, Path.GetFileNameWithoutExtension(Application.ExecutablePath) & "_INI.txt")

  Public Sub Dispose() Implements IDisposable.Dispose
    File.Delete(FnIni)
  End Sub

  Private Function Area() As Rectangle
    Return Screen.PrimaryScreen.WorkingArea
  End Function

  Private Function Value(lines As String(), name As String) As String
    ' Takes the text after the first 23 characters, the column where each saved value starts after
    ' its padded name.
    Return lines.Single(Function(l) l.StartsWith(name & "=")).Substring(23)
  End Function

  <Fact>
  Public Sub SettingsAreSavedOnCloseAndRestoredAtNextStart()
    File.Delete(FnIni)
    Dim f As Form1 = TalreRix.My.Forms.Form1
    f.Show()
    f.cmb_ComPort.Text = "COM3"
    f.chk_TimeAsUTC.Checked = True
    f.txt_MapHsize.Text = "2000"
    f.GroupBox3.Height = 120
    ViewMode = ViewModes.Map
    PositionZoom = 2.5
    f.Close()

    Dim lines As String() = File.ReadAllLines(FnIni)
    Assert.Equal("COM3", Value(lines, "ComPort"))
    Assert.Equal("True", Value(lines, "TimeAsUTC"))
    Assert.Equal("2000", Value(lines, "MapHsize"))
    Assert.Equal("120", Value(lines, "GroupBox3_Height"))
    Assert.Equal("2", Value(lines, "ViewMode"))
    Assert.Equal("2.5", Value(lines, "PositionZoom"))

    ' Resetting the globals means the asserts below can only pass if the values came back from the
    ' file.
    ViewMode = ViewModes.Plot
    PositionZoom = 1
    ' The default instance was disposed by Close, so this yields a new Form1 whose Load event
    ' reads the file again.
    f = TalreRix.My.Forms.Form1
    f.Show()
    Assert.Equal("COM3", f.cmb_ComPort.Text)
    Assert.True(f.chk_TimeAsUTC.Checked)
    Assert.Equal("2000", f.txt_MapHsize.Text)
    Assert.Equal(120, f.GroupBox3.Height)
    Assert.Equal(ViewModes.Map, ViewMode)
    Assert.Equal(2.5F, PositionZoom)
    f.Close()
  End Sub

  <Fact>
  Public Sub LoadSkipsBadLinesAndKeepsTheWindowOnScreenWithoutFile()
    Dim f As Form1 = TalreRix.My.Forms.Form1
    f.chk_TimeAsUTC.Checked = True
    ' The test expects the out-of-range height to leave 50 in place, the lowercase "true" to leave
    ' the box unchecked, and the plain number to be applied.
    File.WriteAllLines(FnIni, {" Program Params", "GroupBox1_Height=1e20", "TimeAsUTC=true", "MapHsize=7"})
    Load_INI()
    Assert.Equal(50, f.GroupBox1.Height)
    Assert.False(f.chk_TimeAsUTC.Checked)
    Assert.Equal("7", f.txt_MapHsize.Text)

    File.Delete(FnIni)
    f.Left = -5000
    ' With no file, the defaults return and a window far to the left is moved so that 200 pixels
    ' of it show.
    Load_INI()
    Assert.Equal(76, f.GroupBox3.Height)
    Assert.Equal(Area.Left + 200, f.Right)
    f.Dispose()
  End Sub

  <Fact>
  Public Sub FormsAreKeptOnTheScreens()
    Using f As New Form With {.Left = -5000, .Top = -5000, .Width = 300, .Height = 200}
      LimitFormPosition(f)
      Assert.Equal(Area.Left + 200, f.Right)
      Assert.Equal(Area.Top, f.Top)
      f.Location = New Point(10000, 10000)
      LimitFormPosition(f)
      ' Pushed far right and down, the form keeps 200 pixels by 150 inside the working area.
      Assert.Equal(New Point(Area.Right - 200, Area.Bottom - 150), f.Location)
      LimitFormPosition_CompletelyVisible(f)
      Assert.True(Area.Contains(f.Bounds))
    End Using
    Using f As New Form With {.Left = -5000, .Width = 300, .Height = 200, .WindowState = FormWindowState.Maximized}
      ' A maximized form is left where it is.
      LimitFormPosition(f)
      Assert.Equal(-5000, f.Left)
    End Using
  End Sub

  <Fact>
  Public Sub ParsingHelpers()
    ' A comma counts as the decimal point and trailing units are ignored.
    Assert.Equal(1.5F, Val_Single("1,5"))
    Assert.Equal(3.25F, Val_Single("3.25 m"))
    Dim s As String = " Name = a=b"
    Assert.Equal("Name", ExtractParamName(s))
    ' The name comes back trimmed, and s keeps only the text after the first "=", so "a=b"
    ' survives whole.
    Assert.Equal("a=b", s)
  End Sub

End Class
