Imports System.IO
Imports OblaTia.OblaTia
Imports Xunit

Public Class RulesTests
    <Fact>
    Public Sub TemplatesFillTagsStripTheFirmFileAndShowDateKeys()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.SmtpFromNameBox.Text = "Ann"
        Dim data As New MySoftProData With {.FirmFile = "TX-1234-B", .ByrName = "Bea", .SettDate = 20240115, .OrdDate = 10101}
        Dim template As String = "<FileNumb>|<FirmFile>|<Name>|<ByrName>|<SettDate>|<OrdDate>"

        main.MyCompanySettings.FirmFilePrefix = "TX-"
        main.MyCompanySettings.FirmFileSuffix = "-B"
        Dim filled As String() = App.SetupHelper.FillTemplate(template, data).Split("|"c)
        Assert.Equal({"TX-1234-B", "1234", "Ann", "Bea", CDate("01/15/2024").ToShortDateString(), ""}, filled)
        ' Only the exact spelling asks for the stripped file number.
        Assert.Equal("<firmfile>", App.SetupHelper.FillTemplate("<firmfile>", data))

        ' Digits count characters cut from the start and the end.
        main.MyCompanySettings.FirmFilePrefix = "3"
        main.MyCompanySettings.FirmFileSuffix = "2"
        Assert.Equal("1234", App.SetupHelper.FillTemplate("<FirmFile>", data))
        main.MyCompanySettings.FirmFilePrefix = "20"
        Assert.Equal("TX-1234", App.SetupHelper.FillTemplate("<FirmFile>", data))
    End Sub

    <Fact>
    Public Sub WithNoSharedDirectoryTheChosenSettingsFilesFolderIsLoadedAndRecorded()
        Dim dir As String = NewSharedDirectory()
        Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\" & Windows.Forms.Application.ProductName, True)
            key.DeleteValue("SharedDirectory")
        End Using
        Dim company As Global.OblaTia.CompanySetup
        Using closer As New DialogCloser()
            ' The user types the settings file's path into the file dialog and presses Open.
            closer.Handle = Function(dialog)
                                Dim controls As List(Of Windows.Forms.Control) = AllControls(dialog).ToList()
                                controls.OfType(Of Windows.Forms.ComboBox)().First(Function(c) c.DropDownStyle = Windows.Forms.ComboBoxStyle.DropDown).Text = Path.Combine(dir, "OblaTiaSetup.xml")
                                controls.OfType(Of Windows.Forms.Button)().First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                                Return True
                            End Function
            company = App.SetupHelper.LoadCompanySetup(App.SetupHelper.LoadUserSetup())
        End Using
        Assert.Equal(dir, company.SharedDirectory)
        Assert.Equal(dir, App.SetupHelper.LoadUserSetup().SharedDirectory)
    End Sub

    <Fact>
    Public Sub StoredItemsAreQueriedMonthFirstAndKeepTheirPatternColour()
        NewSharedDirectory()
        Dim main As frmOblaTia = NewLoadedMainWindow()
        main.MyCompanySettings.OblaTiaDatabaseType = "Jet"
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Assert.Equal("WHERE Storage.[EndDate] Between #01/15/2024 00:00:00# And #02/03/2024 09:30:00#",
                         New Global.OblaTia.OblaTiaCalendarDataBll().SetWhereByDateRange(#1/15/2024#, #2/3/2024 9:30:00 AM#))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try

        Dim item As MySoftProData = Nothing
        App.SetupHelper.ConvertCalendarItem(New MyCalendarData With {.ItemText = "Stored", .Color = "Orange",
            .Pattern = CStr(CInt(Drawing.Drawing2D.HatchStyle.DiagonalCross)), .PatternColor = CStr(Drawing.Color.Red.ToArgb())}, item)
        Assert.Equal(Drawing.Drawing2D.HatchStyle.DiagonalCross, item.CalendarItem.Pattern)
        Assert.Equal(Drawing.Color.Red.ToArgb(), item.CalendarItem.PatternColor.ToArgb())
    End Sub

    <Fact>
    Public Sub KeyBlobsExportAndReadTheirOwnExponents()
        Dim key As App.PrivateKeyBlob = CType(App.BlockCipher.GenerateKeyPair(512).Target, App.PrivateKeyBlob)
        Dim message As Byte() = {1, 2, 3, 4}
        ' What the public export locks, the private export opens.
        Assert.Equal(message, App.BlockCipher.Decrypt(App.BlockCipher.Encrypt(message, key.ExportPublic()), key.ExportPrivate()))
        Dim read As App.PrivateKeyBlob = App.PrivateKeyBlob.ParsePublic(key.ExportPrivate())
        Assert.Equal(key.PublicExponent.ZC(), read.PublicExponent.ZC())
        Assert.Equal(key.Exponent.ZC(), read.Exponent.ZC())

        ' A private key blob read from inside a larger buffer keeps its private exponent.
        Using rsa As New Security.Cryptography.RSACryptoServiceProvider(512)
            Dim blob As Byte() = New Byte() {9}.Concat(rsa.ExportCspBlob(True)).ToArray()
            Assert.Equal(New App.BigNumber(1, rsa.ExportParameters(True).D).ZC(), App.PrivateKeyBlob.FromBlob(blob, 1).Exponent.ZC())
        End Using
    End Sub

    <Fact>
    Public Sub StoredLicencesAreKeptRemovedAndNeverValid()
        For Each mode As LogicNP.CryptoLicensing.LicenseStorageMode In {LogicNP.CryptoLicensing.LicenseStorageMode.ToFile, LogicNP.CryptoLicensing.LicenseStorageMode.ToRegistry}
            Dim license As New Global.OblaTia.CustomCryptoLicense("key") With {.LicenseStorageMode = mode, .LicenseStoragePath = Path.Combine(NewFolder(), "OblaTia"), .RegistryStoragePath = "Software\OblaTia\Test" & Path.GetRandomFileName()}
            Assert.False(license.JC())
            Assert.False(license.Activate())
            Assert.Equal(LogicNP.CryptoLicensing.LicenseStatus.NotValidated, license.LicenseStatus)

            license.SerialNumber = "ABC-123"
            Assert.True(license.IC())
            Dim again As New Global.OblaTia.CustomCryptoLicense("key") With {.LicenseStorageMode = mode, .LicenseStoragePath = license.LicenseStoragePath, .RegistryStoragePath = license.RegistryStoragePath}
            Assert.True(again.JC())
            Assert.False(again.Activate())
            Assert.Equal("ABC-123", again.SerialNumber)
            Assert.Equal(LogicNP.CryptoLicensing.LicenseStatus.ActivationFailed, again.LicenseStatus)
            Assert.True(again.IsInEvalMode())
            Assert.False(again.OH())

            Assert.Equal(App.ConnectionState.Unchanged, again.ActivateLicense("ABC-123", "data"))
            Assert.Contains("refused", again.GetStatusException(LogicNP.CryptoLicensing.LicenseStatus.ActivationFailed).Message)
            Assert.Null(again.GetStatusException(LogicNP.CryptoLicensing.LicenseStatus.Deactivated))

            Assert.True(again.PH())
            Assert.False(again.JC())
        Next
    End Sub
End Class
