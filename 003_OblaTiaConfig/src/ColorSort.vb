''' <summary>
''' Compares two objects that must both be SolidBrush, since each is cast directly and any other
''' type throws InvalidCastException. Hue decides first, saturation is read only when the hues are
''' exactly equal, and brightness only when both tie. For example, two brushes with hue 120 and
''' saturations 0.5 and 0.8 give -1.
''' </summary>
Friend Class ColorSort 'order brushes by hue, then saturation, then brightness
    Implements System.Collections.IComparer

    Public Function Compare(ByVal x As Object, _
    ByVal y As Object) As Integer _
    Implements IComparer.Compare

        Dim Color1 As Color = CType(x, SolidBrush).Color
        Dim Color2 As Color = CType(y, SolidBrush).Color

        Dim Hue1, Hue2, Sat1, Sat2, Light1, Light2 As Single

        Sat1 = Color1.GetSaturation
        Sat2 = Color2.GetSaturation

        Hue1 = Color1.GetHue
        Hue2 = Color2.GetHue

        Light1 = Color1.GetBrightness
        Light2 = Color2.GetBrightness

        If Hue1 < Hue2 Then
            Return -1
        ElseIf Hue1 > Hue2 Then
            Return 1
        Else
            If Sat1 < Sat2 Then
                Return -1
            ElseIf Sat1 > Sat2 Then
                Return 1
            Else
                If Light1 < Light2 Then Return -1
                If Light1 > Light2 Then Return 1
                Return 0
            End If
        End If
 
    End Function
End Class
