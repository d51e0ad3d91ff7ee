' Stand-in for SoftPro ProForm, the program OblaTia opens a closing file in (a host program that
' is not rebuilt here): it starts with the path it is given, shows it, and records it in
' proform.log beside itself.
Imports System.IO
Imports System.Windows.Forms

Module ProForm
    Sub Main(ByVal args As String())
        Dim file As String = String.Join(" ", args)
        Dim dir As String = Path.GetDirectoryName(GetType(ProForm).Assembly.Location)
        IO.File.AppendAllText(Path.Combine(dir, "proform.log"), file & Environment.NewLine)
        Dim window As New Form With {.Text = "ProForm - " & file, .Width = 480, .Height = 120}
        window.Controls.Add(New Label With {.Text = "Closing file: " & file, .Dock = DockStyle.Fill})
        Application.Run(window)
    End Sub
End Module
