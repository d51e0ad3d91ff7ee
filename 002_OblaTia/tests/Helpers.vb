Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports OblaTia.OblaTia

' The window tests share one UI thread's worth of WinForms and GDI+ state: run them one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Sets OblaTia up as its start does, on a shared directory of the test's making.</summary>
Friend Module Helpers
    Friend Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    ''' <summary>
    ''' A shared directory holding company settings shaped as OblaTiaConfig writes them where ProForm
    ''' has no registry record (no ProForm database named), recorded for the user as OblaTia reads it.
    ''' </summary>
    Friend Function NewSharedDirectory(Optional ByVal extra As String = "") As String
        Dim dir As String = NewFolder()
        File.WriteAllText(Path.Combine(dir, "OblaTiaSetup.xml"),
            "<?xml version=""1.0"" encoding=""utf-8""?><CompanySetup xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">" &
            "<TimePurchaseDelta>60</TimePurchaseDelta><TimeRefiDelta>30</TimeRefiDelta>" &
            "<SharedDirectory>" & dir & "</SharedDirectory><ProFormDbServer /><ProFormDatabaseName /><SerialNumber />" &
            "<ItemText>File &lt;FileNumb&gt;</ItemText><ReportText>&lt;FileNumb&gt; &lt;ByrName&gt; [[2*3]]</ReportText>" & extra & "</CompanySetup>")
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\" & Application.ProductName)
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

    ''' <summary>The main window with its settings loaded as Load loads them, showing today.</summary>
    Friend Function NewLoadedMainWindow() As frmOblaTia
        Dim main As frmOblaTia = NewMainWindow()
        main.MyUserSettings = App.SetupHelper.LoadUserSetup()
        main.MyCompanySettings = App.SetupHelper.LoadCompanySetup(main.MyUserSettings)
        App.SetupHelper.SettingsFilePath = main.MyCompanySettings.ProFormDatabaseName
        main.CalendarView.SelectionStart = Date.Today
        main.CalendarView.SelectionEnd = Date.Today
        Return main
    End Function

    ''' <summary>A closing of the test's making, kept in OblaTia's data as an all-day item today.</summary>
    Friend Function NewClosing(ByVal main As frmOblaTia) As MySoftProData
        Dim closing As New MySoftProData With {.FirmFile = "F-100", .ByrName = "Bea Buyer", .SlrName = "Sam Seller", .Closer = "Carol", .County = "Kent"}
        closing.CalendarItem.Text = "F-100 closing"
        closing.CalendarItem.StartDate = Date.Today
        closing.CalendarItem.EndDate = Date.Today.AddDays(1).AddMinutes(-1)
        closing.CalendarItem.BackgroundColor = Drawing.Color.Orange
        main.MySpData.Add(closing)
        Return closing
    End Function

    ''' <summary>Raises a control's protected On... event method, as the user's mouse or keys would.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Every control inside parent, each before the controls it holds.</summary>
    Friend Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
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
        ''' <summary>Acts on a dialog instead of closing it when it returns True.</summary>
        Public Handle As Func(Of Form, Boolean)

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
                Seen.Add(open.GetType().Name & " " & open.Text & ": " & If(message Is Nothing, String.Join(" | ", AllText(open)), CStr(message.GetValue(open))))
                If Handle IsNot Nothing AndAlso Handle(open) Then
                    Continue For
                ElseIf open.Modal Then
                    open.DialogResult = DialogResult.Cancel
                Else
                    open.Close()
                End If
            Next
        End Sub

        Private Shared Function AllText(ByVal parent As Control) As IEnumerable(Of String)
            Return AllControls(parent).Select(Function(c) c.Text).Where(Function(t) t > "")
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class
End Module
