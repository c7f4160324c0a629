''' <summary>
''' Runs an interactive k-means demo on a panel. Reset fills a list of random points and a list of
''' means, using the counts accepted from the two text boxes. Each Next Step click gives every point
''' the color of its nearest mean, then moves each mean to the average of the points that share its
''' color, so a Color value acts as the cluster label. Painting draws the axes first because osX and
''' osY set the tick counts that InitSkala divides by. Entry 0 of both lists is never drawn or
''' updated.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Shared drawing surface; each drawing routine creates its own and disposes it before
    ''' returning.
    ''' </summary>
    Dim g As System.Drawing.Graphics
    ''' <summary>
    ''' Tick counts along each axis, set by osX and osY and used by InitSkala as the number of units
    ''' across the drawing area.
    ''' </summary>
    Dim ilX As Integer
    Dim ilY As Integer
    ''' <summary>
    ''' Pixels per axis unit, recomputed by InitSkala before every point is drawn.
    ''' </summary>
    Dim skalaX As Single
    Dim skalaY As Single
    Dim h As Single
    Dim w As Single
    Dim tab_punktow As New ArrayList
    Dim tab_srednich As New ArrayList
    Dim ilosc_ptk, ilosc_sr As Byte

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
        RysujWykres()
        osX(20, 1)
        osY(20, 1)
        rysujPunkty()
    End Sub

    ''' <summary>
    ''' Each list ends up as long as its count, e.g. "32" and "3" give 31 drawn points and 3 drawn
    ''' means. The points take ilosc_ptk, the last count from 0 to 255 that TextBox1 accepted, and the
    ''' means ilosc_sr, the last count from 1 to 254 that TextBox2 accepted.
    ''' </summary>
    Private Sub WypelnijPunktami()
        tab_punktow.Add(New Punkt(0, 0, Color.Blue))
        Dim i As Byte = 1
        ' A Byte counter is enough because ilosc_ptk is capped at 255 and the loop stops before
        ' reaching it.
        While i < ilosc_ptk
            tab_punktow.Add(New Punkt(Color.Blue))
            i += 1
        End While
        tab_srednich.Add(New Punkt(Color.Red))
        i = 1
        ' The <= test runs ilosc_sr times; the cap of 254 keeps the Byte counter from passing 255.
        While i <= ilosc_sr
            tab_srednich.Add(New Punkt)
            i += 1
        End While
    End Sub

    Private Sub rysujPunkty()
        Dim i As Byte
        Dim p As Punkt
        i = 1
        ' Starts at 1, so entry 0 of each list is skipped.
        While i < tab_punktow.Count
            p = tab_punktow.Item(i)
            Punkt(p.x, p.y, p.c)
            i += 1
            ' Processes pending window messages after each point is drawn.
            Application.DoEvents()
        End While
        i = 1
        While i < tab_srednich.Count
            p = tab_srednich.Item(i)
            PunktG(p.x, p.y, p.c)
            i += 1
        End While
    End Sub

    Private Sub Btn_reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_reset.Click
        tab_punktow.Clear()
        tab_srednich.Clear()
        WypelnijPunktami()
        Panel1.Refresh()
    End Sub

    Private Sub Btn_kolejnyKrok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_kolejnyKrok.Click
        Dim s As Punkt
        Dim p As Punkt
        Dim i As Byte = 1
        While i < tab_punktow.Count
            p = tab_punktow.Item(i)
            ' The point joins a cluster only by copying the nearest mean's color.
            p.c = najblizszaGrupa(p).c
            i += 1
        End While
        i = 1
        ' Means move only after every point is reassigned, so each average uses this step's
        ' assignments.
        While i < tab_srednich.Count
            s = tab_srednich.Item(i)
            przesunGrupe(s)
            i += 1
        End While
        Panel1.Refresh()
    End Sub

    ''' <summary>
    ''' Scans the means from index 1 and keeps the first one with the smallest Euclidean distance;
    ''' because the test is a strict &lt;, a tie keeps the earlier mean. The starting bound of
    ''' 100000 exceeds any distance in the small coordinate range used here.
    ''' </summary>
    Function najblizszaGrupa(ByRef p As Punkt) As Punkt
        Dim d As Double = 100000
        Dim najblizsza As Punkt = tab_srednich.Item(1)
        Dim s As Punkt
        Dim i As Integer = 1
        While i < tab_srednich.Count
            s = tab_srednich.Item(i)
            Dim dl As Double = p.Odleglosc(s)
            If dl < d Then
                d = dl
                najblizsza = tab_srednich.Item(i)
            End If
            i += 1
        End While
        Return najblizsza
    End Function

    ''' <summary>
    ''' Averages the coordinates of all points whose color matches s. The Double quotient is rounded
    ''' into the Integer fields: sums of 7 over 2 points give 3.5, which is stored as 4.
    ''' </summary>
    Private Sub przesunGrupe(ByRef s As Punkt)
        Dim sum_x, sum_y, ilosc As Integer
        Dim p As Punkt
        Dim i As Integer = 1
        While i < tab_punktow.Count
            p = tab_punktow.Item(i)
            If p.c = s.c Then
                sum_x += p.x
                sum_y += p.y
                ilosc += 1
            End If
            i += 1
        End While
        ' A mean with no points of its color stays where it is, and this check also avoids
        ' dividing by zero.
        If ilosc <> 0 Then
            s.x = sum_x / ilosc
            s.y = sum_y / ilosc
        End If
    End Sub

    Function fun_h() As Integer
        Return Panel1.Height - 10
    End Function

    Function fun_w() As Integer
        Return Panel1.Width - 10
    End Function

    ''' <summary>
    ''' Depends on ilX and ilY, so osX and osY must run first. For example, a 410-pixel-wide panel
    ''' gives w = 400, and with ilX = 20 that gives skalaX = 20.
    ''' </summary>
    Sub InitSkala()
        w = fun_w()
        h = fun_h()
        skalaX = w / ilX
        skalaY = h / ilY
    End Sub

    Private Sub RysujWykres()
        g = Panel1.CreateGraphics()

        Dim w, h, margines As Single
        w = fun_w()
        h = fun_h()
        margines = 20

        'Osie rysunek
        g.DrawLine(Pens.Black, 0, h / 2, w, h / 2)
        ' Each arrowhead stroke spans one twentieth of the width or height.
        g.DrawLine(Pens.Black, w - w / margines, h / 2 - h / margines, w, h / 2)
        g.DrawLine(Pens.Black, w - w / margines, h / 2 + h / margines, w, h / 2)

        g.DrawLine(Pens.Black, w / 2, 0, w / 2, h)
        g.DrawLine(Pens.Black, w / 2 - w / margines, h / margines, w / 2, 0)
        g.DrawLine(Pens.Black, w / 2 + w / margines, h / margines, w / 2, 0)

        g.DrawString("X", Font, Brushes.Black, w - w / margines, h / 2 + w / margines)
        g.DrawString("Y", Font, Brushes.Black, w / 2 - w / margines, w / margines)
        g.Dispose()
    End Sub

    Private Sub osX(ByVal pilX As Integer, ByVal skokX As Integer)
        g = Panel1.CreateGraphics()
        Dim W, H, i As Single
        ' An odd count is rounded up to even so the middle tick lands on the vertical axis and
        ' reads 0; with 20 ticks the labels run from -10 to 10.
        If pilX Mod 2 = 1 Then pilX += 1
        ilX = pilX
        W = fun_w()
        H = fun_h()
        i = 0
        While i <= ilX
            g.DrawLine(Pens.Black, W * i / ilX, H / 2 - 5, W * i / ilX, H / 2 + 5)
            g.DrawString("" & i - ilX / 2, Font, Brushes.Black, W * i / ilX, H / 2 + 5)
            i += skokX
        End While
        g.Dispose()
    End Sub

    Private Sub osY(ByVal pilY As Integer, ByVal skokY As Integer)
        g = Panel1.CreateGraphics()
        Dim W, H, i As Single
        If pilY Mod 2 = 1 Then pilY += 1
        ilY = pilY
        W = fun_w()
        H = fun_h()
        i = 0
        While i <= ilY
            g.DrawLine(Pens.Black, W / 2 - 5, H * i / ilY, W / 2 + 5, H * i / ilY)
            ' The label is negated so values increase upward, giving +10 at the top.
            g.DrawString("" & -(i - ilY / 2), Font, Brushes.Black, W / 2 + 5, H * i / ilY)
            i += skokY
        End While
        g.Dispose()
    End Sub

    Private Sub Punkt(ByVal x As Single, ByVal y As Single, ByVal c As Color)
        g = Panel1.CreateGraphics()
        InitSkala()
        Using pedzel As New SolidBrush(c)
            ' Screen y subtracts because pixel rows grow downward. With w = 400 and skalaX = 20, x
            ' = 3 puts the square's left edge at 200 + 60 - 2 = 258.
            g.FillRectangle(pedzel, w / 2 + x * skalaX - 2, h / 2 - y * skalaY, 5, 5)
        End Using
        g.Dispose()
    End Sub

    Private Sub PunktG(ByVal x As Single, ByVal y As Single, ByVal c As Color)
        g = Panel1.CreateGraphics()
        InitSkala()
        Using pedzel As New SolidBrush(c)
            ' Means use 10-pixel squares, twice the size of points, placed from the same anchor.
            g.FillRectangle(pedzel, w / 2 + x * skalaX - 2, h / 2 - y * skalaY, 10, 10)
        End Using
        g.Dispose()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Dim liczba As Integer
        ' Values outside the Byte range are rejected, and text that does not parse leaves the
        ' previous count in place.
        If Integer.TryParse(TextBox1.Text, liczba) AndAlso liczba >= 0 AndAlso liczba <= 255 Then
            ilosc_ptk = liczba
        End If
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Dim liczba As Integer
        ' Zero is rejected, and the cap of 254 protects the Byte loop in WypelnijPunktami.
        If Integer.TryParse(TextBox2.Text, liczba) AndAlso liczba >= 1 AndAlso liczba <= 254 Then
            ilosc_sr = liczba
        End If
    End Sub

End Class
