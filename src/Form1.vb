''' <summary>
''' A screen-measuring tool: a 50 ms timer polls the mouse buttons, and each new left click records
''' the cursor position as the current point while the old one becomes the previous point. The two
''' points are kept as label text, which CalcDist reads back to get the pixel distance and scale it
''' by the factor in Ufak. LinieMalen can then draw a marker and a connecting line straight onto the
''' screen. Hovering over the form's own inputs stops polling, so clicks on them are not recorded,
''' and Timer2 resumes polling shortly after a factor is confirmed.
''' </summary>
Public Class Form1

    Private Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer
    Declare Function GetDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Private Declare Function ReleaseDC Lib "user32" (ByVal hwnd As Integer, ByVal hdc As IntPtr) As Integer

    ''' <summary>
    ''' GetAsyncKeyState returns a nonzero value while the button is down, and the If tests below
    ''' treat any nonzero result as True.
    ''' </summary>
    Private Const VK_LBUTTON = &H1 ' Linke Maustaste
    Private Const VK_RBUTTON = &H2 ' Rechte Maustaste
    Private Const VK_MBUTTON = &H4 ' Mittlere Maustaste

    ''' <summary>
    ''' a and b hold the vertical and horizontal pixel differences and c holds the straight-line
    ''' distance; cmdOK_Click also reads c to derive the factor.
    ''' </summary>
    Dim a As Double
    Dim b As Double
    Dim c As Double
    ''' <summary>
    ''' The current point (x1, y1) and the previous point (x2, y2) are set in CalcDist and read by
    ''' LinieMalen.
    ''' </summary>
    Dim x1 As Integer
    Dim x2 As Integer
    Dim y1 As Integer
    Dim y2 As Integer
    Dim LeftButtonDown As Boolean
    ''' <summary>
    ''' Counts the points drawn since the last reset, so the connecting line starts only with the
    ''' second point.
    ''' </summary>
    Dim Cnt As Integer


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick


        If ChkMessAktiv.Checked Then
            ' LeftButtonDown stays True until the button is released, so a held button records only
            ' one point.
            If LeftButtonDown = False Then
                If GetAsyncKeyState(VK_LBUTTON) Then
                    LeftButtonDown = True
                    ToolStripStatusLabel2.Text = "down"
                    ' The old current point is moved into the previous slots before it is
                    ' overwritten. The first click after a reset is therefore measured from (0,0).
                    lbl_x2.Text = lbl_x1.Text
                    lbl_y2.Text = lbl_y1.Text
                    lbl_x1.Text = System.Windows.Forms.Cursor.Position.X.ToString
                    lbl_y1.Text = System.Windows.Forms.Cursor.Position.Y.ToString

                    ' This must run after the labels change, because CalcDist parses them and sets
                    ' the coordinates that LinieMalen draws with.
                    CalcDist()


                    If CheckBox1.Checked Then
                        LinieMalen()

                    End If


                ElseIf GetAsyncKeyState(VK_RBUTTON) Then
                    Timer1.Enabled = 1
                    ' Resetting Cnt stops the next point from being joined to the old one.
                    Cnt = 0
                    Form2.Show()
                ElseIf GetAsyncKeyState(VK_MBUTTON) Then
                End If
            End If

            ' This check sits outside the not-down block, so it runs on every tick while the
            ' button is held and clears the flag on release.
            If GetAsyncKeyState(VK_LBUTTON) = 0 Then
                LeftButtonDown = False
                ToolStripStatusLabel2.Text = "up"
            End If
            ToolStripStatusLabel1.Text = "messen"
            StatusStrip1.BackColor = Color.Chartreuse
        Else
            ToolStripStatusLabel1.Text = "stopped"
            StatusStrip1.BackColor = Color.Yellow
        End If

    End Sub
    Public Sub LinieMalen()
        ' A handle of zero gives the whole screen's device context, so marks land on other windows
        ' and remain until those repaint.
        Dim hDC As IntPtr = GetDC(IntPtr.Zero)
        Dim g As Graphics = Graphics.FromHdc(hDC)
        Cnt = Cnt + 1

        If CheckBox1.Checked Then
            Using f As New Font("Arial", 10)
                ' The glyph is shifted up and left so that it sits close to the clicked point.
                g.DrawString("+", f, Brushes.DarkBlue, CDbl(lbl_x1.Text) - 5, CDbl(lbl_y1.Text) - 7.5)
            End Using
            If Cnt > 1 Then
                g.DrawLine(Pens.NavajoWhite, x1, y1, x2, y2)
            End If
            g.Dispose()
            ReleaseDC(0, hDC)
        End If

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cnt = 0
        Timer1.Interval = 50
        Timer1.Start()
        Timer1.Enabled = 1
        ToolStripStatusLabel1.Text = "bitte START Button betätigen"
        ' Keeping the form on top stops it from vanishing behind the window being measured.
        Me.TopMost = True
        ' This call discards any press recorded before loading, so an earlier click is not counted
        ' as a point.
        GetAsyncKeyState(VK_LBUTTON)
        LeftButtonDown = False

    End Sub

    Private Sub CalcDist()

        x1 = CInt(lbl_x1.Text)
        x2 = CInt(lbl_x2.Text)
        y1 = CInt(lbl_y1.Text)
        y2 = CInt(lbl_y2.Text)
        ' Example: (10,20) and (13,24) give b = 3, a = 4 and c = 5, and a factor of 0.4 then
        ' displays 2.00.
        b = Math.Abs(x1 - x2)
        a = Math.Abs(y1 - y2)
        c = Math.Sqrt(Math.Pow(a, 2) + Math.Pow(b, 2))
        lbl_Dist.Text = Format(c * CDbl(Ufak.Text), "0.00")

    End Sub

    ''' <summary>
    ''' Hovering over the form resumes polling; hovering over the inputs below stops it so their
    ''' clicks are not measured.
    ''' </summary>
    Private Sub me_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseHover
        Timer1.Enabled = 1
    End Sub

    Private Sub cmdOK_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.MouseHover
        Timer1.Enabled = 0
        ToolStripStatusLabel1.Text = "stopped"
        StatusStrip1.BackColor = Color.Yellow
    End Sub
    Private Sub cmdreset_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReset.MouseHover
        Timer1.Enabled = 0
        ToolStripStatusLabel1.Text = "stopped"
        StatusStrip1.BackColor = Color.Yellow
    End Sub

    Private Sub txtMess_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMess.MouseHover
        Timer1.Enabled = 0
        ToolStripStatusLabel1.Text = "stopped"
        StatusStrip1.BackColor = Color.Yellow
    End Sub


    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The factor is the reference length over the last pixel distance. Example: 100 / 250 =
        ' 0.4. Without a distance (c is 0) or a number in the reference, the factor stays.
        If IsNumeric(txtMess.Text) AndAlso c <> 0 Then Ufak.Text = CDbl(txtMess.Text) / c

        MsgBox("Umrechnung " + Ufak.Text + " wird verwendet")
        ' Timer2 re-enables polling 500 ms later, after the OK click is over.
        Timer2.Interval = 500
        Timer2.Enabled = 1
    End Sub

    Private Sub cmd4what_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd4what.Click
        MsgBox("Dieses Tool dient zum Ausmessen von Abständen auf dem Monitor. So können Beispielweise unbemaßte Abstände in Bildern gemessen werden. Hat man die Möglichkeit einen Bezug zu messen von dem man z.B. genau weiß, dass er 100 mm ist, so kann man dies in dem Tool speichern und durch Klicken auf den ok. Button einen Umrechnungsfaktor erzeugen. Mit der rechten Maustaste kann das Display von Messspuren gereinigt werden. Um die Messfunktion zu aktivieren schalten Sie den Haken ''Messen aktivieren'' ein. Das Tool wird nur auf eigene Gefahr betrieben. Der Autor haftet nicht für Schäden die durch das Programm entstehen. Es wird keine Garantie auf die Funktionsweise gegeben.")
    End Sub


    Private Sub txtMess_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtMess.KeyPress
        Select Case Asc(e.KeyChar)
            ' Only digits, backspace and the comma decimal separator are let through; every other
            ' key is swallowed.
            Case Keys.D0 To Keys.D9, Keys.Back, 44 : Return
            Case Else : e.Handled = True
        End Select
    End Sub

    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        lbl_Dist.Text = "0"
        lbl_x1.Text = "0"
        lbl_x2.Text = "0"
        lbl_y1.Text = "0"
        lbl_y2.Text = "0"
        ' Resetting restores a factor of 1, so distances show in pixels until a new factor is set.
        Ufak.Text = "1"
        txtMess.Text = "100"


        Timer1.Enabled = 1

        Cnt = 0
        Form2.Show()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Disabling itself first makes Timer2 fire only once per start.
        Timer2.Enabled = 0
        Timer1.Enabled = 1

    End Sub


    Sub txtMess_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtMess.KeyDown

        If e.KeyCode = Keys.Enter Then
            If IsNumeric(txtMess.Text) AndAlso c <> 0 Then Ufak.Text = CDbl(txtMess.Text) / c
            ' This is the same factor step as cmdOK_Click, triggered by Enter instead.
            Timer2.Enabled = 1
            MsgBox("Umrechnung " + Ufak.Text + " wird verwendet")
        End If
    End Sub

    Private Sub ChkMessAktiv_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkMessAktiv.CheckedChanged
        ' Polling restarts here, and Timer1_Tick itself shows the stopped state when the box is
        ' unchecked.
        Timer1.Enabled = 1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim proc As New Process

        proc.StartInfo.FileName = "calc.exe"
        proc.Start()
    End Sub
End Class
