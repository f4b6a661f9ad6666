' Runs Form1 on the display (Xvfb) and reads each drawing back from the screen. The tests choose
' Loop 3 or 4, where the orbit's x values are 0, 0, a and x3 = a - Sign(a) * Sqrt(|b * a - 32.234|),
' with a = X-Start + column * Step and b = Y-Start + row * Step.
Public Class Form1Tests

    ' Shows Form1 as the program does; Load fills the fields.
    Private Shared Function Opened() As Form1
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Press(f As Form1, button As String)
        CType(f.Controls(button), Button).PerformClick()
    End Sub

    ' Fills X-Start, Y-Start, Step, Schwelle, Loop and Farbfaktor, clicks Start and returns what
    ' PictureBox1 shows on the screen afterwards, a pixel per column and row.
    Private Shared Function Drawing(f As Form1, ParamArray fields() As String) As Bitmap
        For n = 0 To 5
            f.Controls("TextBox" & (n + 1)).Text = fields(n)
        Next
        Press(f, "Button1")
        Dim box = f.Controls("PictureBox1")
        Dim shot As New Bitmap(box.ClientSize.Width, box.ClientSize.Height)
        Using g = Graphics.FromImage(shot)
            g.CopyFromScreen(box.PointToScreen(Point.Empty), Point.Empty, shot.Size)
        End Using
        Return shot
    End Function

    Private Shared Sub AssertColour(r%, g%, b%, shot As Bitmap, column%, row%)
        Assert.Equal(Color.FromArgb(r, g, b).ToArgb(), shot.GetPixel(column, row).ToArgb())
    End Sub

    <Fact>
    Public Sub Load_FillsFieldsModeButtonAndColourTable()
        Using f = Opened()
            Assert.Equal("Hopalong_Special", f.Text)
            Assert.Equal({"0", "0", "0.004", "12", "300", "8"},
                         From n In Enumerable.Range(1, 6) Select f.Controls("TextBox" & n).Text)
            Assert.Equal("Mode 2", f.Controls("Button2").Text)
            Dim table = GetType(Form1).GetField("Farbarray", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
            Dim entry = Function(n%) $"{table(n, 0)} {table(n, 1)} {table(n, 2)}"
            Assert.Equal("0 22 89", entry(0))
            Assert.Equal("255 255 255", entry(255))
            ' 32 bands of 8 equal entries, each band unlike the one before; entry 256 stays empty.
            For n = 1 To 255
                Assert.Equal(n Mod 8 <> 0, entry(n) = entry(n - 1))
            Next
            Assert.Null(table(256, 0))
        End Using
    End Sub

    <Fact>
    Public Sub Mode1_ColoursByLargestPositiveXAndDrawsBlackAbove255()
        Using f = Opened()
            ' Loop 4: the largest positive x is a = 0.004 * column; x3 is negative in column 10,
            ' where |x3| = 5.63 would give entry 338.
            Using shot = Drawing(f, "0", "0", "0.004", "12", "4", "60")
                AssertColour(0, 22, 89, shot, 10, 400)       ' 60 * 0.04 = 2.4, entry 2
                AssertColour(249, 27, 2, shot, 500, 400)     ' 60 * 2.0, entry 120
                AssertColour(255, 255, 230, shot, 1000, 400) ' 60 * 4.0, entry 240
                AssertColour(0, 0, 0, shot, 1100, 400)       ' 60 * 4.4, entry 264 draws black
            End Using
        End Using
    End Sub

    ' Each pixel's Graphics and brush are freed once it is drawn, so a drawing takes no more
    ' memory than the idle program; kept, they would pile up by the hundred megabytes.
    <Fact>
    Public Sub Start_FreesEachPixelsGraphicsAndBrush()
        WithProgram(Sub(program)
                        Process.Start("xdotool", "search --sync --onlyvisible --name ^Start$").WaitForExit()
                        Dim idle = program.WorkingSet64
                        Click("Start")
                        Threading.Thread.Sleep(3000)
                        program.Refresh()
                        Assert.True(program.WorkingSet64 < idle + 50000000, $"{idle} bytes idle, {program.WorkingSet64} drawing")
                    End Sub)
    End Sub

    <Fact>
    Public Sub Mode_FlipsButtonTextAndAppliesFromTheNextColumn()
        Using f = Opened(), clicker As New Timer With {.Interval = 5000}
            AddHandler clicker.Tick, Sub()
                                         clicker.Stop()
                                         Press(f, "Button2")
                                     End Sub
            clicker.Start()
            ' Loop 3, a from 10 to 10.12: mode 1 gives 8 * a, entry 80 or 81; mode 2 sees
            ' |a| > 5 at iteration 3, entry 24.
            Using shot = Drawing(f, "10", "0", "0.0001", "5", "3", "8")
                Dim mode1 = Color.FromArgb(189, 2, 58), mode2 = Color.FromArgb(67, 2, 155)
                ' The drawing covers columns 1 to 1200 and rows 1 to 800, as far as the box shows them.
                Dim columns = Math.Min(1200, shot.Width - 1), rows = Math.Min(800, shot.Height - 1)
                Dim switched = Enumerable.Range(1, columns).First(Function(column) shot.GetPixel(column, 1) = mode2)
                Assert.InRange(switched, 2, columns - 1)
                For column = 1 To columns
                    For Each row In {1, rows}
                        Assert.Equal(If(column < switched, mode1, mode2), shot.GetPixel(column, row))
                    Next
                Next
            End Using
            Assert.Equal("Mode 1", f.Controls("Button2").Text)
            Press(f, "Button2")
            Assert.Equal("Mode 2", f.Controls("Button2").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Mode2_ColoursByFirstIterationPastSchwelle()
        Using f = Opened()
            Press(f, "Button2")
            ' Loop 4, Schwelle 5, row 100 (b = 1).
            Using shot = Drawing(f, "0", "0", "0.01", "5", "4", "8")
                AssertColour(94, 2, 155, shot, 10, 100)  ' a = 0.1, |x3| = 5.57 at iteration 4: entry 32
                AssertColour(0, 22, 89, shot, 100, 100)  ' a = 1, |x3| = 4.59: never past, entry 0
                AssertColour(67, 2, 155, shot, 1100, 100) ' a = 11 at iteration 3, x3 = 6.39 too: entry 24
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Start_WithNonNumericField_ThrowsInvalidCast()
        Using f = Opened()
            f.Controls("TextBox1").Text = "abc"
            Assert.Throws(Of InvalidCastException)(Sub() Press(f, "Button1"))
        End Using
    End Sub

    ' Runs the built program as its own process under the display, once the windows of the forms
    ' that earlier tests closed are gone from it, and hands it to the clicks; a program that is
    ' still running afterwards is killed.
    Private Shared Sub WithProgram(clicks As Action(Of Process))
        Application.DoEvents()
        Using program = Process.Start(New ProcessStartInfo("mono", GetType(Form1).Assembly.Location) With {.UseShellExecute = False})
            Try
                clicks(program)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    ' Clicks the program's button by its text, once it is on the screen.
    Private Shared Sub Click(button As String)
        Process.Start("xdotool", "search --sync --onlyvisible --name ^" & button & "$ mousemove --window %1 10 10 click 1").WaitForExit()
    End Sub

    Private Shared Sub AssertEnded(program As Process)
        Assert.True(program.WaitForExit(30000))
        Assert.Equal(0, program.ExitCode)
    End Sub

    <Fact>
    Public Sub End_DuringDrawing_EndsProgram()
        WithProgram(Sub(program)
                        Click("Start")
                        Threading.Thread.Sleep(2000)
                        Click("End")
                        AssertEnded(program)
                    End Sub)
    End Sub

    <Fact>
    Public Sub End_WhileIdle_EndsProgramAtNextStart()
        WithProgram(Sub(program)
                        Click("End")
                        Assert.False(program.WaitForExit(2000))
                        Click("Start")
                        AssertEnded(program)
                    End Sub)
    End Sub
End Class
