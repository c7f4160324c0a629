''' <summary>
''' Stores a point or mean as integer coordinates plus a color that serves as its cluster label.
''' Constructors either take fixed values or pick random coordinates from -9 to 8, and Odleglosc
''' returns the Euclidean distance to another instance.
''' </summary>
Public Class Punkt
    Public x, y As Integer
    Public c As Color

    Public Sub New(ByVal ix As Integer, ByVal iy As Integer, ByVal ic As Color)
        x = ix
        y = iy
        c = ic
    End Sub

    Public Sub New()
        Dim r As New Random
        c = Color.FromArgb(r.Next(255), r.Next(255), r.Next(255))
        x = r.Next(-9, 9)
        y = r.Next(-9, 9)
        ' Random seeds from the clock, so the pause lets the next instance draw a different
        ' sequence.
        System.Threading.Thread.Sleep(10)
    End Sub

    Public Sub New(ByVal ic As Color)
        Dim r As New Random
        x = r.Next(-9, 9)
        y = r.Next(-9, 9)
        c = ic
        System.Threading.Thread.Sleep(10)
    End Sub

    Public Function Odleglosc(ByRef g As Punkt) As Double
        Return Math.Sqrt((x - g.x) * (x - g.x) + (y - g.y) * (y - g.y))
    End Function

End Class
