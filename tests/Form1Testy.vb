Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Testy idą przez Form1 tak, jak program go łączy: pola tekstowe i przyciski okna. Listy i
''' metody prywatne Form1 czyta się przez refleksję.
''' </summary>
Public Class Form1Testy
    ''' <summary>
    ''' Every reflection lookup uses this flag set, because Form1's lists and helpers and the
    ''' application's start-up members are private instance members.
    ''' </summary>
    Const Ukryte As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Returns the named private list field of Form1, which lets tests inspect its state after a
    ''' button click.
    ''' </summary>
    Private Function Lista(ByVal f As Form1, ByVal nazwa As String) As ArrayList
        Return GetType(Form1).GetField(nazwa, Ukryte).GetValue(f)
    End Function

    ''' <summary>
    ''' The counts are written after Show, so they replace whatever the window held when shown, for
    ''' example the 32 and 3 checked below.
    ''' </summary>
    Private Function NoweOkno(ByVal punkty As String, ByVal srednie As String) As Form1
        Dim f As New Form1
        f.Show()
        f.Controls("TextBox1").Text = punkty
        f.Controls("TextBox2").Text = srednie
        Return f
    End Function

    Private Sub Kliknij(ByVal f As Form1, ByVal przycisk As String)
        ' PerformClick runs the button's Click handler as a user click would.
        CType(f.Controls(przycisk), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Start_GlownymOknemJestForm1()
        ' Builds the application object and calls its form-creating method, checking that Form1
        ' starts with 32 points and 3 means.
        Dim typ As Type = GetType(Form1).Assembly.GetType("NAI_k_srednich.My.MyApplication")
        Dim aplikacja As Object = Activator.CreateInstance(typ)
        typ.GetMethod("OnCreateMainForm", Ukryte).Invoke(aplikacja, Nothing)
        Dim okno As Form1 = Assert.IsType(Of Form1)(typ.GetProperty("MainForm", Ukryte).GetValue(aplikacja))
        Assert.Equal("32", okno.Controls("TextBox1").Text)
        Assert.Equal("3", okno.Controls("TextBox2").Text)
    End Sub

    <Fact>
    Public Sub Reset_WypelniaListyLosowymiPunktami()
        Dim f As Form1 = NoweOkno("5", "2")
        Kliknij(f, "Btn_reset")
        ' Index 0 of each list is skipped by the checks below, so "5" and "2" give 4 points and 2
        ' means after the leading entry.
        Dim punkty As ArrayList = Lista(f, "tab_punktow")
        Dim srednie As ArrayList = Lista(f, "tab_srednich")
        Assert.Equal(5, punkty.Count)
        Assert.Equal(3, srednie.Count)
        For Each p As Punkt In punkty.GetRange(1, 4)
            Assert.Equal(Color.Blue, p.c)
        Next
        For Each p As Punkt In punkty.GetRange(1, 4).Cast(Of Punkt).Concat(srednie.GetRange(1, 2).Cast(Of Punkt))
            ' Random coordinates must fall in -9 to 8 inclusive.
            Assert.InRange(p.x, -9, 8)
            Assert.InRange(p.y, -9, 8)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Reset_PoOdrzuconejIlosciBierzeOstatniaPoprawna()
        Dim f As Form1 = NoweOkno("5", "2")
        ' The invalid counts follow the accepted 5 and 2, so the reset must still build 5 and 3
        ' entries.
        f.Controls("TextBox1").Text = "ab"
        f.Controls("TextBox2").Text = "0"
        Kliknij(f, "Btn_reset")
        Assert.Equal(5, Lista(f, "tab_punktow").Count)
        Assert.Equal(3, Lista(f, "tab_srednich").Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub KolejnyKrok_KolorujePunktyIPrzesuwaSrednie()
        Dim f As Form1 = NoweOkno("32", "3")
        Kliknij(f, "Btn_reset")
        Dim punkty As List(Of Punkt) = Lista(f, "tab_punktow").GetRange(1, 31).Cast(Of Punkt).ToList
        Dim srednie As List(Of Punkt) = Lista(f, "tab_srednich").GetRange(1, 3).Cast(Of Punkt).ToList
        ' Means are copied first because the step moves them in place.
        Dim przed As List(Of Punkt) = srednie.Select(Function(s) New Punkt(s.x, s.y, s.c)).ToList
        Kliknij(f, "Btn_kolejnyKrok")
        For Each p As Punkt In punkty
            Dim d As Double = przed.Min(Function(s) p.Odleglosc(s))
            ' Each point takes the colour of its nearest pre-step mean, and the first one in list
            ' order wins a tie.
            Assert.Equal(przed.First(Function(s) p.Odleglosc(s) = d).c, p.c)
        Next
        For Each s As Punkt In srednie
            Dim grupa As List(Of Punkt) = punkty.Where(Function(p) p.c = s.c).ToList
            If grupa.Count > 0 Then
                ' CInt rounds half to even, so an average of 2.5 expects 2.
                Assert.Equal(CInt(grupa.Average(Function(p) p.x)), s.x)
                Assert.Equal(CInt(grupa.Average(Function(p) p.y)), s.y)
            End If
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub Reguly_OdlegloscRemisIPustaGrupa()
        ' A 3-4-5 triangle checks Euclidean distance.
        Assert.Equal(5.0, New Punkt(0, 0, Color.Red).Odleglosc(New Punkt(3, 4, Color.Red)))

        Dim f As New Form1
        Dim srednie As ArrayList = Lista(f, "tab_srednich")
        Dim pierwsza As New Punkt(2, 0, Color.Red)
        srednie.AddRange({New Punkt(0, 0, Color.Black), pierwsza, New Punkt(-2, 0, Color.Green)})
        ' The black mean at index 0 lies at distance 0 yet loses, so index 0 is skipped. (2,0) and
        ' (-2,0) tie at 2, and the earlier one wins.
        Assert.Same(pierwsza, f.najblizszaGrupa(New Punkt(0, 0, Color.Blue)))

        Lista(f, "tab_punktow").AddRange({New Punkt(0, 0, Color.Blue), New Punkt(5, 5, Color.Green)})
        ' No point is red, so the empty group leaves the mean at (2,0).
        GetType(Form1).GetMethod("przesunGrupe", Ukryte).Invoke(f, {pierwsza})
        Assert.Equal(2, pierwsza.x)
        Assert.Equal(0, pierwsza.y)
    End Sub
End Class
