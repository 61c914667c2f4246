' Persists the main window's bounds, group box heights, view settings and the contents of several
' input controls to a text file next to the executable, and reads them back. Save_INI writes one
' "Name=value" line per setting, padded by the TabString overloads. Load_INI splits each line with
' ExtractParamName and assigns the value by name, so line order in the file does not matter. Both
' paths end with the form kept on screen: saving records the restore bounds, and loading finishes
' with LimitFormPosition, which measures the monitors into the shared rectangle SB before
' clamping.
Imports System.IO


Module Module_SaveLoad


#Region " Variables "

  Friend EventsAreEnabled As Boolean
  Friend AllowNavigation As Boolean
  ''' <summary>
  ''' Culture passed to Double.ToString when numeric settings are written.
  ''' </summary>
  Friend GCI As Globalization.CultureInfo

#End Region

#Region " Form is inside Screen "

  ' Screen size
  Private SB As Rectangle
  ''' <summary>
  ''' Maximized or minimized windows are left alone; only a normal window has a position worth
  ''' clamping.
  ''' </summary>
  Friend Sub LimitFormPosition(f As Form)
    If f.WindowState <> FormWindowState.Normal Then Exit Sub
    '
    GetMaxScreenBounds()
    EnsureFormVisible(f)
  End Sub
  Friend Sub LimitFormPosition_CompletelyVisible(f As Form)
    If f.WindowState <> FormWindowState.Normal Then Exit Sub
    '
    GetMaxScreenBounds()
    EnsureFormCompletelyVisible(f)
  End Sub
  Private Sub GetMaxScreenBounds()
    '------------------------------------------------------------------
    '   GET MAX OVER ALL AVAILABLE MONITORS
    '------------------------------------------------------------------
    ' Accumulate the rectangle that covers all the screens
    For Each scr As Screen In Screen.AllScreens
      SB = Rectangle.Union(SB, scr.WorkingArea)
    Next
  End Sub
  ''' <summary>
  ''' Size is clamped first so that SB.Right - Width cannot fall left of SB.Left, and the Max steps
  ''' run last so the top-left corner wins if the form still cannot fit.
  ''' </summary>
  Private Sub EnsureFormCompletelyVisible(frm As Form)
    ' Width and Height are never more than whole screen
    With frm
      .Width = Math.Min(.Width, SB.Width)
      .Height = Math.Min(.Height, SB.Height)

      ' Width and Height never less than (32*24)
      .Width = Math.Max(.Width, 32)
      .Height = Math.Max(.Height, 24)

      ' Form left edge never out of Right side of Screen(minus form width)
      ' Form top  edge never out of Bottom side of Screen(minus form height)
      .Left = Math.Min(.Left, SB.Right - .Width)
      .Top = Math.Min(.Top, SB.Bottom - .Height)

      ' Form left edge never out of left side of screen 
      ' Form top  edge never out of top of screen
      .Left = Math.Max(.Left, SB.Left)
      .Top = Math.Max(.Top, SB.Top)
    End With
  End Sub
  ''' <summary>
  ''' Unlike the complete version, this only guarantees that a 200 by 150 pixel part stays
  ''' reachable. Example: SB spanning 0 to 1920 and an 800 wide form at Left 1800 gives Min(1800,
  ''' 1720) = 1720, then Max(1720, 200 - 800) keeps 1720.
  ''' </summary>
  Private Sub EnsureFormVisible(frm As Form)
    ' Width and Height are never more than whole screen
    With frm
      .Width = Math.Min(.Width, SB.Width)
      .Height = Math.Min(.Height, SB.Height)

      ' Width and Height never less than (32*24)
      .Width = Math.Max(.Width, 32)
      .Height = Math.Max(.Height, 24)

      ' Form left edge never out of Right side of Screen(minus 200)
      ' Form top  edge never out of Bottom side of Screen(minus 150)
      .Left = Math.Min(.Left, SB.Right - 200)
      .Top = Math.Min(.Top, SB.Bottom - 150)

      ' Form left edge never out of left side of screen (minus 200)
      ' Form top  edge never out of top of screen
      .Left = Math.Max(.Left, SB.Left + 200 - .Width)
      .Top = Math.Max(.Top, SB.Top)
    End With
  End Sub
  ''' <summary>
  ''' RestoreBounds gives the normal-state size and position of a maximized or minimized window, so
  ''' the saved values are the ones to restore into.
  ''' </summary>
  Friend Function GetFormRectangle(frm As Form) As Rectangle
    If frm.WindowState = FormWindowState.Normal Then
      Return frm.Bounds
    Else
      Return frm.RestoreBounds
    End If
  End Function

#End Region

#Region " Save and Load INI file "

  ''' <summary>
  ''' Pads with spaces so values line up at column 24 after the equals sign. For example,
  ''' "Form1_Top" has 9 characters, giving "Form1_Top=" plus 13 spaces and the value. Integer
  ''' arguments widen to Double and land here, and a NaN value writes the bare name.
  ''' </summary>
  Private Function TabString(Name As String, Optional Value As Double = Double.NaN, Optional fmt As String = "") As String
    Dim i As Integer = Math.Max(0, 22 - Name.Length)
    If Double.IsNaN(Value) Then
      Return Name
    Else
      Return Name & "=" & StrDup(i, " ") & Value.ToString(fmt, GCI)
    End If
  End Function
  Private Function TabString(Name As String, Value As Boolean) As String
    Dim i As Integer = Math.Max(0, 22 - Name.Length)
    ' Writes "True" or "False", which Load_INI compares against "True" exactly.
    Return Name & "=" & StrDup(i, " ") & Value.ToString
  End Function
  Private Function TabString(Name As String, Value As String) As String
    Dim i As Integer = Math.Max(0, 22 - Name.Length)
    Return Name & "=" & StrDup(i, " ") & Value
  End Function

  '------------------------------------------------------------------------------------
  ' Convert string to number, use the INVARIANT culture
  '------------------------------------------------------------------------------------
  Friend Function Val_Single(ByVal l As String) As Single
    ' Val reads only the leading number and stops at the first other character. "1,5" becomes
    ' "1.5" and gives 1.5, an empty string gives 0, and "1.234,5" gives 1.234.
    Return CSng(Val(l.Replace(",", ".")))
  End Function
  Private Function Val_Double(ByVal l As String) As Double
    Return Val(l.Replace(",", "."))
  End Function
  Private Function Val_Int(ByVal l As String) As Integer
    ' CInt rounds to the nearest even integer on a tie, so "2.5" gives 2.
    Return CInt(Val(l))
  End Function

  '------------------------------------------------------------------------------------
  ' Extract ParamName from string and remove from original String
  '------------------------------------------------------------------------------------
  Friend Function ExtractParamName(ByRef s As String) As String
    Dim i As Integer = InStr(s, "=")
    If i > 0 Then
      ExtractParamName = Trim(Left(s, i - 1))
      s = Trim(Mid(s, i + 1))
    Else
      ExtractParamName = s.Trim
      s = ""
    End If
  End Function

  ' ==================================================================================
  ' 
  '   SAVE INI
  '
  ' ==================================================================================
  Private Function AssemblyName() As String
    Return System.Reflection.Assembly.GetExecutingAssembly().GetName().Name
  End Function
  Friend Sub Save_INI()
    '
    Dim ProgName As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
    ' The file is named after the executable, for example "App_INI.txt" beside "App.exe".
    Dim FnIni As String = Application.StartupPath & "\" & ProgName & "_INI.txt"

    Dim S_Out As StreamWriter = Nothing

    ' Any failure while creating or writing stops the save silently. The second Try then closes
    ' whatever was opened, and ignores the error when nothing was.
    Try
      S_Out = File.CreateText(FnIni)
      '===================================================== SAVE Parameters 
      '
      With S_Out
        '  INI ---------------
        .WriteLine(" Program Params")
        .WriteLine("===========================================")

        ' Bounds are written in their normal-state form and the window state separately, so a
        ' maximized window reopens maximized with its previous restore size.
        Dim r As Rectangle = GetFormRectangle(Form1)
        .WriteLine(TabString("Form1_Top", r.Top))
        .WriteLine(TabString("Form1_Left", r.Left))
        .WriteLine(TabString("Form1_Width", r.Width))
        .WriteLine(TabString("Form1_Height", r.Height))
        .WriteLine(TabString("Form1_WindowState", CInt(Form1.WindowState)))

        .WriteLine(TabString("GroupBox1_Height", Form1.GroupBox1.Height))
        .WriteLine(TabString("GroupBox2_Height", Form1.GroupBox2.Height))
        .WriteLine(TabString("GroupBox3_Height", Form1.GroupBox3.Height))
        .WriteLine(TabString("GroupBox4_Height", Form1.GroupBox4.Height))
        .WriteLine(TabString("GroupBox5_Height", Form1.GroupBox5.Height))

        .WriteLine(TabString("ViewMode", CInt(Module_ShowData.ViewMode)))
        .WriteLine(TabString("PositionZoom", Module_ShowData.PositionZoom))

        ' Serial Port
        .WriteLine(TabString("ComPort", Form1.cmb_ComPort.Text))
        .WriteLine(TabString("ComSpeed", Form1.cmb_ComSpeed.Text))

        ' Time
        .WriteLine(TabString("TimeAsUTC", Form1.chk_TimeAsUTC.Checked))

        ' Plot and Average Parameters
        .WriteLine(TabString("FirstSlot", Form1.txt_FirstSlot.Text))
        .WriteLine(TabString("CommandsSlot", Form1.txt_CommandsSlot.Text))
        .WriteLine(TabString("MemorySec", Form1.txt_MemorySec.Text))
        .WriteLine(TabString("AverageSec", Form1.txt_AverageSec.Text))

        '  Position ---------------
        .WriteLine(TabString("AllowNavigation", Form1.Chk_AllowNavigation.Checked))
        .WriteLine(TabString("PositionLat", Form1.txt_PositionLat.Text))
        .WriteLine(TabString("PositionLon", Form1.txt_PositionLon.Text))
        .WriteLine(TabString("PositionAlt", Form1.txt_PositionAlt.Text))

        '  Map Params ---------------
        .WriteLine(TabString("MapHsize", Form1.txt_MapHsize.Text))
      End With

    Catch

    End Try

    Try
      S_Out.Close()
    Catch

    End Try
  End Sub

  ' ==================================================================================
  ' 
  '   LOAD INI
  '
  ' ==================================================================================
  Friend Sub Load_INI()

    ' Each failing statement is skipped and the loop continues, so a bad value or an out-of-range
    ' enum leaves that one setting unchanged.
    On Error Resume Next

    Dim ProgName As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath)
    Dim FnIni As String = Application.StartupPath & "\" & ProgName & "_INI.txt"

    If My.Computer.FileSystem.FileExists(FnIni) Then
      '===================================================== LOAD Parameters 

      Dim FileStream As New FileStream(FnIni, FileMode.Open, System.IO.FileAccess.Read, FileShare.ReadWrite)
      Dim S_In As New StreamReader(FileStream)
      Dim S As String

      Do While Not S_In.EndOfStream
        S = S_In.ReadLine

        ' ExtractParamName runs once, before any Case body, and strips the name from S, so each
        ' Case sees only the trimmed value text.
        Select Case ExtractParamName(S)


          Case "Form1_Top" : Form1.Top = Val_Int(S)
          Case "Form1_Left" : Form1.Left = Val_Int(S)
          Case "Form1_Width" : Form1.Width = Val_Int(S)
          Case "Form1_Height" : Form1.Height = Val_Int(S)
          Case "Form1_WindowState" : Form1.WindowState = CType(Val_Int(S), FormWindowState)
          Case "GroupBox1_Height" : Form1.GroupBox1.Height = Val_Int(S)
          Case "GroupBox2_Height" : Form1.GroupBox2.Height = Val_Int(S)
          Case "GroupBox3_Height" : Form1.GroupBox3.Height = Val_Int(S)
          Case "GroupBox4_Height" : Form1.GroupBox4.Height = Val_Int(S)
          Case "GroupBox5_Height" : Form1.GroupBox5.Height = Val_Int(S)
          Case "ViewMode" : Module_ShowData.ViewMode = CType(Val_Int(S), Module_ShowData.ViewModes)
          Case "PositionZoom" : Module_ShowData.PositionZoom = Val_Single(S)

          Case "ComPort" : Form1.cmb_ComPort.Text = S
          Case "ComSpeed" : Form1.cmb_ComSpeed.Text = S

          ' Any text other than exactly "True", including an empty value, leaves the box
          ' unchecked.
          Case "TimeAsUTC" : Form1.chk_TimeAsUTC.Checked = (S = "True")

          Case "FirstSlot" : Form1.txt_FirstSlot.Text = S
          Case "CommandsSlot" : Form1.txt_CommandsSlot.Text = S
          Case "MemorySec" : Form1.txt_MemorySec.Text = S
          Case "AverageSec" : Form1.txt_AverageSec.Text = S

          Case "AllowNavigation" : Form1.Chk_AllowNavigation.Checked = (S = "True")
          Case "PositionLat" : Form1.txt_PositionLat.Text = S
          Case "PositionLon" : Form1.txt_PositionLon.Text = S
          Case "PositionAlt" : Form1.txt_PositionAlt.Text = S

          Case "MapHsize" : Form1.txt_MapHsize.Text = S

        End Select
      Loop

      If S_In IsNot Nothing Then S_In.Close()

      If FileStream IsNot Nothing Then FileStream.Close()
    End If

    ' Runs whether or not the file existed, pulling a window restored from another monitor layout
    ' back onto the current screens.
    LimitFormPosition(Form1)
  End Sub

#End Region

End Module
