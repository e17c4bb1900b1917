' Drives Form1 as a user does: real mouse and keys through xdotool on the X display, the user32
' stand-in from stubs/ answering Form1's calls, and the screen read back for the marks.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh Form1, because xUnit builds a new instance of this class for every
    ''' Fact and disposes it afterwards.
    ''' </summary>
    Private ReadOnly f As New Form1

    Public Sub New()
        ' The pointer is moved to a spot that no test clicks before the form appears, so it does
        ' not begin on one of the form's controls.
        Xdo("mousemove 1200 1000")
        f.Show()
        ' Gives the form time to load and paint before the test's first step.
        Pump(300)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    Private Function Ctl(ByVal name As String) As Control
        Return f.Controls(name)
    End Function

    Private Function Strip() As StatusStrip
        Return Ctl("StatusStrip1")
    End Function

    Private Function Status() As ToolStripItemCollection
        Return Strip.Items
    End Function

    ''' <summary>
    ''' The test thread owns the form. Polling DoEvents every 10 ms, instead of sleeping straight
    ''' through, keeps timers, paints and input events running for about ms milliseconds.
    ''' </summary>
    Private Shared Sub Pump(ByVal ms As Integer)
        Dim until As Date = Now.AddMilliseconds(ms)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ' Runs xdotool and keeps Form1's timers ticking meanwhile.
    Private Shared Sub Xdo(ByVal args As String)
        ' The exit is polled rather than waited on with WaitForExit, which would block the message
        ' loop while xdotool is still moving the mouse.
        Dim p As Process = Process.Start("xdotool", args)
        While Not p.HasExited
            Pump(20)
        End While
        ' The extra 300 ms lets the form handle whatever the last input caused before the caller
        ' asserts.
        Pump(300)
    End Sub

    Private Shared Sub Click(ByVal x As Integer, ByVal y As Integer, Optional ByVal button As Integer = 1)
        ' Buttons use X numbering, where 1 is left and 3 is right. The 0.3 s hold keeps the button
        ' down across several pumps.
        Xdo(String.Format("mousemove {0} {1} mousedown {2} sleep 0.3 mouseup {2}", x, y, button))
    End Sub

    ' Rests the pointer on a control until its MouseHover has fired.
    Private Sub Rest(ByVal c As Control, Optional ByVal at As Point = Nothing)
        ' An omitted point is Point.Empty, so the control's centre is used. For example, a 75×23
        ' button gives client point (37,11), which is then turned into screen coordinates.
        Dim p As Point = c.PointToScreen(If(at.IsEmpty, New Point(c.Width \ 2, c.Height \ 2), at))
        Xdo(String.Format("mousemove {0} {1} sleep 1", p.X, p.Y))
    End Sub

    ' Does what opens a MsgBox, closes the box and gives back its text.
    Private Shared Function MsgBoxText(ByVal action As Action) As String
        Dim text As String = Nothing
        ' The timer must be started before the action, because the action blocks in the MsgBox's
        ' modal loop. The timer keeps ticking there every 300 ms until the box has opened.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    ' The box is found among the open forms by its type name, and
                                    ' its text is read from a private field by reflection.
                                    Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.GetType.Name = "MessageBoxForm")
                                    If box Is Nothing Then Return
                                    text = box.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                    closer.Stop()
                                    box.Close()
                                End Sub
        closer.Start()
        action()
        ' If no box ever opened, text is still Nothing, and that is what the function returns.
        closer.Dispose()
        Return text
    End Function

    Private Shared Function Screenshot(ByVal x As Integer, ByVal y As Integer, ByVal size As Integer) As Color()
        Using bmp As New Bitmap(size, size)
            Using g As Graphics = Graphics.FromImage(bmp)
                ' Copies a size×size square centred on (x,y). With size 3 at (450,800), the copy
                ' starts at (449,799).
                g.CopyFromScreen(x - size \ 2, y - size \ 2, 0, 0, bmp.Size)
            End Using
            ' Pixels are listed row by row: index i is column i Mod size, row i \ size.
            Return (From i In Enumerable.Range(0, size * size) Select bmp.GetPixel(i Mod size, i \ size)).ToArray
        End Using
    End Function

    Private Shared Function LineAt(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' The match must be exact, so only pixels in exactly NavajoWhite count.
        Return Screenshot(x, y, 3).Any(Function(c) c.ToArgb = Color.NavajoWhite.ToArgb)
    End Function

    Private Shared Function PlusAt(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' A pixel counts as blue when blue is over 100 and both red and green are under 60.
        Return Screenshot(x, y, 9).Any(Function(c) c.B > 100 AndAlso c.R < 60 AndAlso c.G < 60)
    End Function

    Private Sub Measure()
        ' These two points are 300 px apart across and 400 down, so the distance is 500 px. The
        ' calibration test relies on this: 100/500 gives 0.2.
        Click(600, 300)
        Click(900, 700)
    End Sub

    <Fact>
    Public Sub Start_ShowsMessenOnGreen()
        Assert.Equal("Mauspicker", f.Text)
        Assert.Equal("messen", Status(0).Text)
        Assert.Equal(Color.Chartreuse, Strip.BackColor)
    End Sub

    <Fact>
    Public Sub Measure_ShowsLastTwoPointsAndDistance()
        ' The button stays down through Xdo's pumping, so the status can show "down" before the
        ' release.
        Xdo("mousemove 600 300 mousedown 1")
        Assert.Equal("down", Status(1).Text)
        Xdo("mouseup 1")
        Assert.Equal("up", Status(1).Text)
        Click(900, 700)
        ' A held button is one point: slot 2 holds the first click, not the second again.
        Assert.Equal({"900", "700", "600", "300", "500.00"}, {Ctl("lbl_x1").Text, Ctl("lbl_y1").Text, Ctl("lbl_x2").Text, Ctl("lbl_y2").Text, Ctl("lbl_Dist").Text})
    End Sub

    <Fact>
    Public Sub Marks_PlusAtEachPointAndLineBetween()
        Click(300, 600)
        Assert.True(PlusAt(300, 600))
        ' Only one point has been taken, so the midpoint of (300,600) and (600,1000) must still be
        ' blank.
        Assert.False(LineAt(450, 800))
        Click(600, 1000)
        Assert.True(PlusAt(600, 1000))
        Assert.True(LineAt(450, 800))
    End Sub

    <Fact>
    Public Sub Calibrate_OkAndEnterSetFactorAndResume()
        ' Before any distance is measured, the factor stays as it is.
        Rest(Ctl("cmdOK"))
        ' "click 1" presses wherever the pointer already rests, which is the centre of cmdOK.
        Assert.Equal("Umrechnung 1 wird verwendet", MsgBoxText(Sub() Xdo("click 1")))
        ' Waits for the form to go back to measuring once the box is closed.
        Pump(600)
        Measure()
        Rest(Ctl("cmdOK"))
        ' Resting the pointer on cmdOK pauses measuring.
        Assert.Equal("stopped", Status(0).Text)
        ' The reference of 100 in txtMess over the 500 px distance gives 0.2.
        Assert.Equal("Umrechnung 0.2 wird verwendet", MsgBoxText(Sub() Xdo("click 1")))
        Assert.Equal("0.2", Ctl("Ufak").Text)
        Pump(600)
        Assert.Equal("messen", Status(0).Text)
        ' The factor scales the next distance: 500 px * 0.2.
        Click(600, 300)
        Assert.Equal("100.00", Ctl("lbl_Dist").Text)
        Rest(Ctl("txtMess"))
        ' End and three BackSpaces clear "100", then 50 is typed. 50 over the 500 px distance
        ' gives 0.1.
        Xdo("click 1 key End BackSpace BackSpace BackSpace type 50")
        Assert.Equal("Umrechnung 0.1 wird verwendet", MsgBoxText(Sub() Xdo("key Return")))
        Assert.Equal("0.1", Ctl("Ufak").Text)
        ' So it does when the reference is empty.
        Xdo("click 1 key End BackSpace BackSpace")
        Assert.Equal("Umrechnung 0.1 wird verwendet", MsgBoxText(Sub() Xdo("key Return")))
    End Sub

    <Fact>
    Public Sub InputFilter_TakesDigitsCommaAndBackspaceOnly()
        Rest(Ctl("txtMess"))
        ' The single BackSpace turns "100" into "10". The letters are dropped, so "10" plus "12,5"
        ' gives "1012,5".
        Xdo("click 1 key End BackSpace type 1a2,b5")
        Assert.Equal("1012,5", Ctl("txtMess").Text)
    End Sub

    <Fact>
    Public Sub RightClick_WipesMarksAndStartsLineCountAgain()
        Measure()
        Click(1100, 200, 3)
        ' (750,500) is the midpoint of (600,300) and (900,700).
        Assert.False(LineAt(750, 500))
        Assert.False(PlusAt(900, 700))
        ' The first point after the wipe draws no line back to the old one.
        Click(700, 300)
        ' (800,500) is the midpoint of the old point (900,700) and the new point (700,300).
        Assert.False(LineAt(800, 500))
        Click(600, 300)
        ' (650,300) lies between (700,300) and (600,300).
        Assert.True(LineAt(650, 300))
        Click(1100, 200, 3)
        Assert.False(LineAt(650, 300))
    End Sub

    <Fact>
    Public Sub Reset_ZeroesFieldsAndWipesMarks()
        Measure()
        ' The field is set in code, so the reset has a value to turn back to 100.
        Ctl("txtMess").Text = "7"
        Rest(Ctl("cmdReset"))
        Xdo("click 1")
        Assert.Equal({"0", "0", "0", "0", "0", "1", "100"}, {Ctl("lbl_x1").Text, Ctl("lbl_y1").Text, Ctl("lbl_x2").Text, Ctl("lbl_y2").Text, Ctl("lbl_Dist").Text, Ctl("Ufak").Text, Ctl("txtMess").Text})
        Assert.False(LineAt(750, 500))
    End Sub

    <Fact>
    Public Sub MeasuringOffAndPause_TakeNoPoints()
        ' Checked is set in code, with no mouse input involved.
        CType(Ctl("ChkMessAktiv"), CheckBox).Checked = False
        Pump(200)
        Assert.Equal("stopped", Status(0).Text)
        Assert.Equal(Color.Yellow, Strip.BackColor)
        Click(600, 300)
        Assert.Equal("2", Ctl("lbl_x1").Text)
        CType(Ctl("ChkMessAktiv"), CheckBox).Checked = True
        Rest(Ctl("cmdReset"))
        ' Resting on cmdReset pauses measuring as well.
        Assert.Equal("stopped", Status(0).Text)
        Xdo("mousedown 3 sleep 0.3 mouseup 3")
        ' Resting on the form itself at client point (20,130) is what brings the status back to
        ' "messen".
        Rest(f, New Point(20, 130))
        Assert.Equal("messen", Status(0).Text)
    End Sub

    <Fact>
    Public Sub Help_DescribesTheTool()
        ' PerformClick raises Click at once, so the box opens inside the action that MsgBoxText
        ' runs.
        Assert.StartsWith("Dieses Tool dient zum Ausmessen von Abständen auf dem Monitor.", MsgBoxText(AddressOf CType(Ctl("cmd4what"), Button).PerformClick))
    End Sub

    <Fact>
    Public Sub Calculator_StartsCalcExe()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, IO.Path.GetRandomFileName)
        IO.Directory.CreateDirectory(dir)
        ' A shell script named calc.exe goes into a new temp directory. It creates the file
        ' "started" there when run.
        IO.File.WriteAllText(IO.Path.Combine(dir, "calc.exe"), "#!/bin/sh" & vbLf & "touch """ & dir & "/started""" & vbLf)
        ' Without the execute bit, the script could not be started through PATH.
        Process.Start("chmod", "+x " & dir & "/calc.exe").WaitForExit()
        ' Putting the directory first in PATH means a launch of calc.exe finds this script before
        ' any other.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & Environment.GetEnvironmentVariable("PATH"))
        CType(Ctl("Button1"), Button).PerformClick()
        ' Gives the started process time to create its file.
        Pump(1000)
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, "started")))
    End Sub
End Class
