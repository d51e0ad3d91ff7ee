Imports System.IO
Imports Microsoft.Win32
Imports OblaTiaConfig
Imports Xunit

Public Class ConfigTests
    Private Shared Function NewFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Return dir
    End Function

    Private Shared Sub SetValue(ByVal key As String, ByVal name As String, ByVal value As String)
        Using k As RegistryKey = Registry.CurrentUser.CreateSubKey(key)
            k.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>
    ''' Starts the Setup window on a new shared folder, or on the given one, which it shows; saves
    ''' there and loads the saved settings back.
    ''' </summary>
    Private Shared Function SaveFromTheWindow(Optional ByVal sharedDir As String = Nothing) As CompanySetup
        If sharedDir Is Nothing Then sharedDir = NewFolder()
        SetValue("SOFTWARE\Solvotia_OblaTia", "SharedDirectory", sharedDir)
        Using form As New Setup
            form.Show()
            Assert.Equal(sharedDir, form.SharedDirectoryBox.Text)
            form.SaveButton.PerformClick()
        End Using
        Return New SetupTools().GetCustomSettings(New CompanySetup With {.SharedDirectory = sharedDir})
    End Function

    <Fact>
    Public Sub StartShowsSharedDirectoryAndSaveWritesSettingsThatLoadBack()
        Dim sharedDir As String = NewFolder()
        Dim co As CompanySetup = SaveFromTheWindow(sharedDir)
        Assert.True(File.Exists(Path.Combine(sharedDir, "OblaTiaSetup.xml")))
        Assert.Equal(sharedDir, co.SharedDirectory)
        Assert.Equal(60, co.TimePurchaseDelta)
        Assert.Equal("25", co.EmailSetupCompany.SmtpPort)
        Assert.Contains("<FileNumb>", co.ReportText)
        Assert.Equal(2, co.CustomDisplay.Count)
        Assert.Equal("Refinance", co.CustomDisplay(0).UpdateItems(1).MatchValue)
        Assert.True(New SetupTools().SaveXML(co))
    End Sub

    <Fact>
    Public Sub CopySharedFilesCopiesSettingsReportsAndImagesIntoTheSharedFolder()
        Dim source As String = NewFolder(), target As String = NewFolder()
        For Each name As String In {"OblaTiaSetup.xml", "TitleDB\DefaultView.xml", "Reports\HUDduplicatedItems.xml", "Reports\HUDItems.xml",
                                    "Reports\HUDItemSeller.xml", "ImageAttachments\hud_combined.png", "ImageAttachments\CreditMasks.png"}
            Dim file As String = Path.Combine(source, name.Replace("\", "/"))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            System.IO.File.WriteAllText(file, name)
        Next
        Call New SetupTools().CopySharedFiles(source, target)
        Assert.Equal("OblaTiaSetup.xml", File.ReadAllText(Path.Combine(target, "OblaTiaSetup.xml")))
        Assert.Equal("TitleDB\DefaultView.xml", File.ReadAllText(Path.Combine(target, "TitleDB", "DefaultView.xml")))
        Assert.Equal("Reports\HUDItems.xml", File.ReadAllText(Path.Combine(target, "Reports", "HUDItems.xml")))
        Assert.True(File.Exists(Path.Combine(target, "ImageAttachments", "CreditMasks.png")))
    End Sub

    <Fact>
    Public Sub SaveNamesTheProFormDatabaseFromProFormsRegistryRecord()
        Const record As String = "Software\Solvotia_ProForm\WindowsConnectionBox"
        Registry.CurrentUser.DeleteSubKeyTree(record, False)
        Dim co As CompanySetup = SaveFromTheWindow()
        Assert.Equal("", co.ProFormDatabaseName)

        SetValue(record, "DBPath", "/data/ProForm.mdb")
        SetValue(record, "Database", "ProFormDB")
        SetValue(record, "Server", "PFSERVER")
        co = SaveFromTheWindow(co.SharedDirectory)
        Assert.Equal("/data/ProForm.mdb", co.ProFormDatabaseName)
        Assert.Equal("PFSERVER", co.ProFormDbServer)

        ' A database the settings name already is kept; without a DBPath ProForm runs on SQL Server.
        SetValue(record, "DBPath", "")
        Assert.Equal("/data/ProForm.mdb", SaveFromTheWindow(co.SharedDirectory).ProFormDatabaseName)
        Assert.Equal("ProFormDB", SaveFromTheWindow().ProFormDatabaseName)
    End Sub

    <Fact>
    Public Sub ProFormReportsDatabaseIsFoundBesideTheProgram()
        Dim proform As String = NewFolder() & "/PF/"
        Directory.CreateDirectory(proform)
        File.WriteAllText(proform & "ProForm.exe", "")
        SetValue("Software\Classes\ProFormSQL", "", proform)
        Assert.Equal(proform.ToLower() & "reports.mdb", New SetupTools().GetProFormPath())
    End Sub

    <Fact>
    Public Sub SaveSettingsGivesTheDefaultWhenNoFileHoldsTheKey()
        ' The settings file and its column names are hidden strings, so reading stops at the
        ' missing file and the caller's default comes back.
        Dim store As New SaveSettings(True) With {.AlternatePath = Path.Combine(NewFolder(), "x")}
        Assert.Equal(7, store.GetSetting("OblaTia", "Display", "Rows", 7))
        Assert.True(store.GetSetting("OblaTia", "Display", "Show", True))
    End Sub

    <Fact>
    Public Sub RemoveOneKeepsRulesThatStillHoldMatchValues()
        Dim rules As CustomDisplayCollection = New SetupTools().NewSetupData()
        rules.Add(New CustomDisplay With {.Master = "Transaction Type", .PropertyToControl = "cbTransType"})
        rules.RemoveOne("Transaction Type", "cbTransType")
        Assert.Equal(2, rules.Count)
        rules.RemoveOne("Transaction Type", "cbTransType")
        Assert.Equal(2, rules.Count)
        Assert.Equal(2, rules(0).UpdateItems.Count)

        ' A clone's match values are its own: removing from it leaves the rule as it was.
        Dim copy As MatchValueListCollection = CType(rules(0).UpdateItems.Clone(), MatchValueListCollection)
        copy.Remove(0)
        Assert.Equal(2, rules(0).UpdateItems.Count)
    End Sub

    <Fact>
    Public Sub StatusListLeavesOutIgnoredStatuses()
        Dim status As New SettlementStatusClass
        Dim list As List(Of String) = status.GetStatus(New List(Of String) From {"CLOSED", "Done"})
        Assert.Equal(8, list.Count)
        Assert.DoesNotContain("CLOSED", list)
        Assert.Contains("SCHEDULED", list)
    End Sub
End Class
