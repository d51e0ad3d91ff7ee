' Orders SolidBrush objects by their color's hue, then saturation, then brightness, so an
' IComparer-based sort groups brushes by color.
Option Explicit On
Namespace App
Friend Class BrushColorComparer : Implements Collections.IComparer
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements Collections.IComparer.Compare
        Dim C1 As Color, C2 As Color, R1 As Single, R2 As Single
        Dim B11 As Single, B22 As Single
        Dim S1 As Single, S2 As Single
        ' An argument that is not a SolidBrush fails this cast.
        C1 = CType(x, SolidBrush).Color
        C2 = CType(y, SolidBrush).Color
        S1 = C1.GetSaturation
        S2 = C2.GetSaturation
        R1 = C1.GetHue
        R2 = C2.GetHue
        B11 = C1.GetBrightness
        B22 = C2.GetBrightness
        ' Hue decides first: red at 0 degrees precedes blue at 240, whatever their saturation.
        If R1 < R2 Then Return -1
        If R1 > R2 Then Return 1
        If S1 < S2 Then Return -1
        If S1 > S2 Then Return 1
        If B11 < B22 Then Return -1
        If B11 > B22 Then Return 1
        Return 0
    End Function
End Class
End Namespace
