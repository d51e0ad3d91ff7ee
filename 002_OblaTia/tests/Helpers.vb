Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports OblaTia.OblaTia

''' <summary>Sets OblaTia up as its start does, on a shared directory of the test's making.</summary>
Friend Module Helpers
    Friend Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>A shared directory holding company settings, recorded for the user as OblaTia reads it.</summary>
    Friend Function NewSharedDirectory(Optional ByVal extra As String = "") As String
        Dim dir As String = NewFolder()
        File.WriteAllText(Path.Combine(dir, "OblaTiaSetup.xml"),
            "<CompanySetup><TimePurchaseDelta>60</TimePurchaseDelta><TimeRefiDelta>30</TimeRefiDelta>" &
            "<SharedDirectory>" & dir & "</SharedDirectory><ProFormDatabaseName>" & dir & "/ProForm.mdb</ProFormDatabaseName>" &
            "<ItemText>File &lt;FileNumb&gt;</ItemText><ReportText>&lt;FileNumb&gt; &lt;ByrName&gt; [[2*3]]</ReportText>" & extra & "</CompanySetup>")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\OblaTia")
            key.SetValue("SharedDirectory", dir)
        End Using
        Return dir
    End Function

    ''' <summary>The main window as the start creates it, registered with DataHost.</summary>
    Friend Function NewMainWindow() As frmOblaTia
        Dim main As New frmOblaTia
        App.DataAccess.DataHost.MainForm = main
        App.DataAccess.DataHost.T = main.LicenseOblaTia
        Return main
    End Function

    ''' <summary>
    ''' Closes each dialog that opens while it runs (other than the given windows), noting the text
    ''' of its labels and its title, as a user who reads and dismisses them.
    ''' </summary>
    Friend Class DialogCloser
        Implements IDisposable
        Public ReadOnly Seen As New List(Of String)
        Private ReadOnly _keep As Form()
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        Public Action As Action(Of Form)

        Public Sub New(ByVal ParamArray keep As Form())
            _keep = keep
            AddHandler _timer.Tick, AddressOf OnTick
            _timer.Start()
        End Sub

        Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
            For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If _keep.Contains(open) OrElse Not open.Visible OrElse Not open.IsHandleCreated Then Continue For
                ' A message box draws its text rather than holding it in a control.
                Dim message As Reflection.FieldInfo = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Seen.Add(open.Text & ": " & If(message Is Nothing, String.Join(" | ", AllText(open)), CStr(message.GetValue(open))))
                If Action IsNot Nothing Then
                    Dim act As Action(Of Form) = Action
                    Action = Nothing
                    act(open)
                ElseIf open.Modal Then
                    open.DialogResult = DialogResult.Cancel
                Else
                    open.Close()
                End If
            Next
        End Sub

        Private Shared Function AllText(ByVal parent As Control) As IEnumerable(Of String)
            Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c.Text}.Concat(AllText(c))).Where(Function(t) t > "")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class
End Module
