''' <summary>
''' Draws a parameter map of a two-dimensional iterated map into PictureBox1, one pixel for each
''' parameter pair (a, b), colored from a palette table. Form1_Load puts default values into the
''' text boxes and fills the palette. Button1_Click reads those boxes, sweeps a across 1200 columns
''' and b across 800 rows, iterates the map from the origin for every pixel, and turns the outcome
''' into a palette index. Button2 switches between two coloring modes held in graphmode. Button3
''' sets schluss, which ends the program from inside the drawing loops.
''' </summary>
Public Class Form1
    Dim spalte%, zeile%, i%, n%
    Dim schluss%
    Dim buffer#, xx#, yy#, x#, y#, farbwert%
    Dim flag As Byte
    Dim breite% = 1200
    Dim höhe% = 800
    Dim innenschleife%
    Dim a#, b#
    ''' <summary>
    ''' Constant term under the square root in the map's x update.
    ''' </summary>
    Dim c# = 32.234
    Dim stap#
    ''' <summary>
    ''' Coloring mode, only ever -1 or 1 because Button2 flips its sign; -1 colors by how large x
    ''' grows, 1 colors by how many iterations it takes |x| to pass schwelle.
    ''' </summary>
    Dim graphmode As SByte = -1
    Dim schwelle#
    Dim farbfaktor%
    ''' <summary>
    ''' Untyped, so elements are Object; bounds run 0 to 256 and 0 to 3, but Load fills only indices
    ''' 0 to 255 and columns 0 to 2.
    ''' </summary>
    Dim Farbarray(256, 3)
    Dim rot, grün, blau As Integer


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The text boxes convert implicitly to numbers, so text that is not numeric raises a
        ' conversion exception here.
        a = TextBox1.Text
        stap = TextBox3.Text
        schwelle = TextBox4.Text
        innenschleife = TextBox5.Text
        farbfaktor = TextBox6.Text

        For spalte = 1 To breite
            ' Runs once per column so the form keeps handling clicks during the long render; this
            ' is what lets Button3 set schluss mid-render.
            Application.DoEvents()
            ' a rises by stap per column and b is reset per column, so pixel (spalte, zeile)
            ' stands for a = a0 + spalte*stap and b = b0 + zeile*stap; with defaults the last
            ' pixel has a = 4.8 and b = 3.2.
            a = a + stap
            b = TextBox2.Text
            For zeile = 1 To höhe
                b = b + stap
                buffer = 0
                xx = 0
                yy = 0
                x = 0
                y = 0

                For i = 1 To innenschleife

                    ' End stops the whole application at once, not just this render.
                    If schluss = 1 Then
                        End
                    End If
                    ' Both new values are computed from the old x and y before either is
                    ' overwritten below, so the update uses one consistent previous point.
                    xx = y - Math.Sign(x) * Math.Sqrt(Math.Abs(b * x - c))
                    yy = a - x
                    If graphmode = -1 Then
                        ' Only positive x raises buffer, so an orbit that swings only negative
                        ' leaves it at 0.
                        If x > buffer Then buffer = Math.Abs(x)
                    End If
                    If graphmode = 1 Then
                        flag = 1
                        If Math.Abs(x) > schwelle Then
                            ' flag was set to 1 just above, so this test always passes; the effect
                            ' is buffer = first i with |x| > schwelle.
                            If flag = 1 Then
                                buffer = i
                                Exit For
                            End If
                        End If
                        flag = 0
                    End If

                    x = xx
                    y = yy
                Next i
                ' Rounds to Integer; if mode 1 escapes at i = 5 with farbfaktor 8, the index is
                ' 40. An orbit that never escapes in mode 1 keeps buffer 0 and gets entry 0.
                farbwert = farbfaktor * buffer
                ' Every overflowing value goes to index 256, which Load never fills, so its
                ' Nothing entries become 0 and the pixel is drawn black.
                If farbwert > 255 Then farbwert = 256

                rot = Farbarray(farbwert, 0)
                grün = Farbarray(farbwert, 1)
                blau = Farbarray(farbwert, 2)
                ' A new Graphics and brush are made for each pixel and disposed right after
                ' drawing one 1x1 rectangle.
                Using grafik As Graphics = PictureBox1.CreateGraphics(), pinsel As New SolidBrush(Color.FromArgb(rot, grün, blau))
                    grafik.FillRectangle(pinsel, New Rectangle(spalte, zeile, 1, 1))
                End Using
            Next zeile
        Next spalte
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Numbers are stored as text; Button1_Click converts them back when a render starts.
        TextBox1.Text = 0
        TextBox2.Text = 0

        TextBox3.Text = 0.004
        TextBox4.Text = 12
        TextBox5.Text = 300
        TextBox6.Text = 8
        Button2.Text = "Mode 2"
        ' Normales Farbarray
        For n = 0 To 7
            Farbarray(n, 0) = 0
            Farbarray(n, 1) = 22
            Farbarray(n, 2) = 89
        Next n

        For n = 8 To 15
            Farbarray(n, 0) = 0
            Farbarray(n, 1) = 33
            Farbarray(n, 2) = 132
        Next n

        For n = 16 To 23
            Farbarray(n, 0) = 0
            Farbarray(n, 1) = 39
            Farbarray(n, 2) = 157
        Next n

        For n = 24 To 31
            Farbarray(n, 0) = 67
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 155
        Next n

        For n = 32 To 39
            Farbarray(n, 0) = 94
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 155
        Next n

        For n = 40 To 47
            Farbarray(n, 0) = 143
            Farbarray(n, 1) = 0
            Farbarray(n, 2) = 164
        Next n

        For n = 48 To 55
            Farbarray(n, 0) = 164
            Farbarray(n, 1) = 0
            Farbarray(n, 2) = 139
        Next n

        For n = 56 To 63
            Farbarray(n, 0) = 155
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 98
        Next n

        For n = 64 To 71
            Farbarray(n, 0) = 155
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 45
        Next n

        For n = 72 To 79
            Farbarray(n, 0) = 168
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 52
        Next n

        For n = 80 To 87
            Farbarray(n, 0) = 189
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 58
        Next n

        For n = 88 To 95
            Farbarray(n, 0) = 215
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 66
        Next n

        For n = 96 To 103
            Farbarray(n, 0) = 230
            Farbarray(n, 1) = 2
            Farbarray(n, 2) = 70
        Next n

        For n = 104 To 111
            Farbarray(n, 0) = 252
            Farbarray(n, 1) = 1
            Farbarray(n, 2) = 27
        Next n

        For n = 112 To 119
            Farbarray(n, 0) = 252
            Farbarray(n, 1) = 57
            Farbarray(n, 2) = 1
        Next n

        For n = 120 To 127
            Farbarray(n, 0) = 249
            Farbarray(n, 1) = 27
            Farbarray(n, 2) = 2
        Next n

        For n = 128 To 135
            Farbarray(n, 0) = 248
            Farbarray(n, 1) = 65
            Farbarray(n, 2) = 3
        Next n

        For n = 136 To 143
            Farbarray(n, 0) = 252
            Farbarray(n, 1) = 101
            Farbarray(n, 2) = 1
        Next n

        For n = 144 To 151
            Farbarray(n, 0) = 252
            Farbarray(n, 1) = 146
            Farbarray(n, 2) = 1
        Next n

        For n = 152 To 159
            Farbarray(n, 0) = 253
            Farbarray(n, 1) = 177
            Farbarray(n, 2) = 0
        Next n

        For n = 160 To 167
            Farbarray(n, 0) = 255
            Farbarray(n, 1) = 194
            Farbarray(n, 2) = 53
        Next n

        For n = 168 To 175
            Farbarray(n, 0) = 254
            Farbarray(n, 1) = 220
            Farbarray(n, 2) = 27
        Next n

        For n = 176 To 183
            Farbarray(n, 0) = 253
            Farbarray(n, 1) = 248
            Farbarray(n, 2) = 53
        Next n

        For n = 184 To 191
            Farbarray(n, 0) = 254
            Farbarray(n, 1) = 248
            Farbarray(n, 2) = 14
        Next n

        For n = 192 To 199
            Farbarray(n, 0) = 253
            Farbarray(n, 1) = 249
            Farbarray(n, 2) = 77
        Next n

        For n = 200 To 207
            Farbarray(n, 0) = 254
            Farbarray(n, 1) = 251
            Farbarray(n, 2) = 118
        Next n

        For n = 208 To 215
            Farbarray(n, 0) = 254
            Farbarray(n, 1) = 252
            Farbarray(n, 2) = 146
        Next n

        For n = 216 To 223
            Farbarray(n, 0) = 254
            Farbarray(n, 1) = 252
            Farbarray(n, 2) = 179
        Next n

        For n = 224 To 231
            Farbarray(n, 0) = 255
            Farbarray(n, 1) = 252
            Farbarray(n, 2) = 180
        Next n

        For n = 232 To 239
            Farbarray(n, 0) = 255
            Farbarray(n, 1) = 255
            Farbarray(n, 2) = 200
        Next n

        For n = 240 To 247
            Farbarray(n, 0) = 255
            Farbarray(n, 1) = 255
            Farbarray(n, 2) = 230
        Next n

        For n = 248 To 255
            Farbarray(n, 0) = 255
            Farbarray(n, 1) = 255
            Farbarray(n, 2) = 255
        Next n

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Negation alternates graphmode between -1 and 1; the caption names the mode a further
        ' click would select.
        graphmode = -graphmode
        If graphmode = -1 Then
            Button2.Text = "Mode 2"
        End If
        If graphmode = 1 Then
            Button2.Text = "Mode 1"
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only read inside Button1's inner loop, so this has effect only while a render is
        ' running.
        schluss = 1
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
