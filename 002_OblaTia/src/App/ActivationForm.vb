' A form that shows a license's status and lets the user activate it, switching between four
' panels (p1, p2, p5, p6) inside one window. ShowPanel is the single navigation step: it rebuilds
' the usage bars, hides and undocks every panel, refreshes the texts of the target panel, then
' docks that panel to fill the form. The form keeps a CalendarState in _license. btnLoad_Click
' activates a fresh instance of the same type and swaps it into _license only when activation
' reports Success. _panels is built in the Load handler, so ShowPanel depends on Load having run
' first.
Imports System.IO
Imports System.Text

Namespace App
Public Class ActivationForm
    Inherits Form

#Region "Fields"
    Private _ownerName As String
    ''' <summary>
    ''' Replaced by the newly activated instance in btnLoad_Click when its status is Success. Friend
    ''' access lets other code in the assembly read the instance after the form closes.
    ''' </summary>
    Friend _license As CalendarState
    ''' <summary>
    ''' Assigned in ActivationForm_Load and looped over by ShowPanel, so it is Nothing until Load
    ''' runs.
    ''' </summary>
    Private _panels As Panel()
    ''' <summary>
    ''' Chooses the first panel in Load: Primary opens p1 and any other value opens p2.
    ''' </summary>
    Private _licenseKind As ToggleState = ToggleState.Primary
    ''' <summary>
    ''' When True, RefreshActivate shows btnHelp, which leads to panel p6.
    ''' </summary>
    Private _showKeyButton As Boolean = False
    Private _purchaseUrl As String = StringTable.B(59137)
    ''' <summary>
    ''' One of the inputs RefreshUsageBars uses to decide whether panel1 and the days-left bar
    ''' appear.
    ''' </summary>
    Friend _showUsageBars As Boolean = False
    ''' <summary>
    ''' Set only by Button1_Click. It stops the Closing handler from forcing DialogResult to OK.
    ''' </summary>
    Private _registerNow As Boolean = False

    ''' <summary>
    ''' Whitelist for FilterAllowedChars. Any character of the pasted data that is not in it is
    ''' dropped before the data is stored as SerialNumber.
    ''' </summary>
    Friend Shared ReadOnly AllowedChars As String = StringTable.B(54651)
#End Region

#Region "Constructors"
    Friend Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal license As CalendarState)
        ' Chains to the parameterless constructor so the controls exist before the license is
        ' stored.
        Me.New()
        _license = license
    End Sub
#End Region

#Region "Public Properties"
    ''' <summary>
    ''' Shadows Form.Owner with a plain string. The name becomes the window caption in Load and is
    ''' spliced into most panel texts.
    ''' </summary>
    Public Shadows Property Owner() As String
        Get
            Return _ownerName
        End Get
        Set(ByVal Value As String)
            _ownerName = Value
        End Set
    End Property
    Public Property CurrentLicenseKind() As ToggleState
        Get
            Return _licenseKind
        End Get
        Set(ByVal Value As ToggleState)
            _licenseKind = Value
        End Set
    End Property
    Public Property ShowKeyButton() As Boolean
        Get
            Return _showKeyButton
        End Get
        Set(ByVal Value As Boolean)
            _showKeyButton = Value
        End Set
    End Property
    Public Property PurchaseUrl() As String
        Get
            Return _purchaseUrl
        End Get
        Set(ByVal Value As String)
            _purchaseUrl = Value
        End Set
    End Property
    Public Property ShowUsageBars() As Boolean
        Get
            Return _showUsageBars
        End Get
        Set(ByVal Value As Boolean)
            _showUsageBars = Value
        End Set
    End Property
#End Region

#Region "Event Handlers"
    Private Sub btnActivate_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowPanel((p2))
    End Sub
#End Region

#Region "Methods"
    Private Sub ShowPanel(ByVal val As Panel)
        ' Rebuilds the bars on every switch, so panel1 reflects the license counters at that
        ' moment. Every panel is hidden and undocked before the target is docked as Fill, so only
        ' one panel occupies the client area. A panel with no matching branch below is shown
        ' without a refresh.
        RefreshUsageBars()


        For Each n As Panel In _panels
            n.Visible = False
            n.Dock = DockStyle.None
        Next

        If (val Is p1) Then
            RefreshHome()
        ElseIf (val Is p2) Then
            RefreshActivate()
        ElseIf (val Is p5) Then
            RefreshStart()
        ElseIf (val Is p6) Then
            RefreshImport()
        End If


        val.Visible = True
        val.Dock = DockStyle.Fill
        Me.PerformLayout()
    End Sub

    Private Sub RefreshImport()
        ' btnCopy_Click later copies this text to the clipboard.
        txtName.Text = _license.GetMachineCode()
    End Sub
    Private Sub RefreshHome()
        lblRegTitle.Text = StringTable.B(57047) + _ownerName + StringTable.B(54556)
        lblRegDesc.Text = StringTable.B(57098) + _ownerName + StringTable.B(57151)
        lblSubTitle.Text = StringTable.B(57313) + _ownerName + StringTable.B(57338)


        Label1.Text = StringTable.B(57415) + _ownerName + StringTable.B(57432)


        ' If KG returns True or the current time is past DateExpires, the title shows a fixed red
        ' message and ContinueButton is disabled. The early return skips the normal title below.
        If _license.KG() OrElse Date.Now > _license.DateExpires Then
            lblTitle.Text = StringTable.B(57513)
            lblTitle.ForeColor = Color.Red
            ContinueButton.Enabled = False
            Return
        End If


        lblTitle.Text = StringTable.B(57867) + _ownerName + StringTable.B(57930)
    End Sub
    Private Sub RefreshActivate()
        lblInstruct.Text = StringTable.B(58031) + _ownerName + StringTable.B(58078)
        ' Hides any error left from an earlier load attempt when the user returns to this panel.
        lblReq.Visible = False
        btnHelp.Visible = _showKeyButton
    End Sub

    Private Sub RefreshStart()
        lblActivate.Text = StringTable.B(58093) + _ownerName + StringTable.B(54556)
        ' label11 is shown only when LE is neither Nothing nor zero-length.
        If Not ActivationForm.IsEmpty((_license.LE)) Then
            label11.Text = StringTable.B(58144) + _license.LE
            label11.Visible = True
        Else
            label11.Visible = False
        End If
    End Sub

    Private Sub RefreshUsageBars()
        ' panel1 is hidden when C is Nothing or empty. Otherwise it is shown when JG returns True,
        ' or when both _showUsageBars and HasDateExpires hold.
        If _license.C Is Nothing OrElse _license.C = String.Empty OrElse (Not _license.JG() AndAlso (Not _showUsageBars OrElse Not _license.HasDateExpires)) Then
            panel1.Visible = False
            Return
        End If
        panel1.Visible = True
        ' Clearing first stops repeated ShowPanel calls from stacking duplicate bars.
        panel1.Controls.Clear()


        If _showUsageBars Then


            If _license.HasDateExpires Then
                ' Subtracting the Date parts counts whole calendar days and ignores the time of
                ' day. For example, expiry on 10 June seen on 7 June gives 3.
                Dim diff As TimeSpan = _license.DateExpires.Date - DateTime.Now.Date

                Dim dayLeft As Integer = diff.Days
                ' After expiry Days is negative; it is clamped to 0 so neither the text nor the
                ' bar goes below zero.
                If dayLeft < 0 Then
                    dayLeft = 0
                End If


                Dim str As String = (String.Format(StringTable.B(58213), _license.DateExpires.ToString(StringTable.B(58300)), dayLeft))


                ' The span from generation to expiry becomes the bar maximum. For example,
                ' generated 1 June and expiring 1 July gives 30, so 3 days left draws 3 of 30.
                Dim diffOrignal As TimeSpan = _license.DateExpires.Date - _license.DateGenerated.Date


                Dim pc As UsageBar = New UsageBar(str, dayLeft, diffOrignal.Days)


                Me.panel1.Controls.Add(pc)
                pc.Dock = DockStyle.Top
            End If
        End If


        If (_license.HasMaxExecutions) Then
            ' A non-negative remainder is raised by one. With MaxExecutions 10, three runs used
            ' shows 8 and ten runs used shows 1; only a negative remainder shows 0. UsageBar
            ' clamps the bar value to the maximum.
            Dim times As Integer = _license.MaxExecutions - _license.CurrentExecutions
            If times < 0 Then
                times = 0
            Else
                times += 1
            End If
            Dim str As String = String.Format(StringTable.B(58323), times, _license.MaxExecutions)
            Dim pc As UsageBar = New UsageBar(str, times, _license.MaxExecutions)
            Me.panel1.Controls.Add(pc)
            pc.Dock = DockStyle.Top
        End If


        If (_license.HasMaxUsageDays) Then
            ' The +1 applies only when the remainder is below the maximum. With MaxUsageDays 30,
            ' five days used shows 26, while zero days used shows 30 rather than 31.
            Dim times As Integer = _license.MaxUsageDays - _license.CurrentUsageDays
            If times < 0 Then
                times = 0
            ElseIf times < _license.MaxUsageDays Then
                times += 1
            End If
            Dim str As String = String.Format(StringTable.B(58376), times, _license.MaxUsageDays)
            Dim pc As UsageBar = New UsageBar(str, times, _license.MaxUsageDays)
            Me.panel1.Controls.Add(pc)
            pc.Dock = DockStyle.Top
        End If


        If (_license.HasMaxUniqueUsageDays) Then
            ' Applies the same rule as the usage-days bar, using the unique-day counters.
            Dim times As Integer = _license.MaxUniqueUsageDays - _license.CurrentUniqueUsageDays
            If times < 0 Then
                times = 0
            ElseIf times < _license.MaxUniqueUsageDays Then
                times += 1
            End If
            Dim str As String = String.Format(StringTable.B(58455), times, _license.MaxUniqueUsageDays)
            Dim pc As UsageBar = New UsageBar(str, times, _license.MaxUniqueUsageDays)
            Me.panel1.Controls.Add(pc)
            pc.Dock = DockStyle.Top
        End If
    End Sub

    Private Sub ActivationForm_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' The client width is panel1 plus p1 side by side and the height is p1's. MinimumSize is
        ' then fixed at that size so the window cannot shrink below the layout.
        Me.ClientSize = New Size(panel1.Width + p1.Width, p1.Height)
        MinimumSize = Size

        ' Must come before ShowPanel, which loops over this array.
        _panels = New Panel() {p2, p1, p5, p6}
        Me.Text = _ownerName

        If _licenseKind = ToggleState.Primary Then
            ShowPanel(p1)
        Else
            ShowPanel((p2))
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim dlg As OpenFileDialog = New OpenFileDialog()


        dlg.Filter = StringTable.B(58508)


        If dlg.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If


        ' The whole file is read as text into txtData. Nothing is activated until the user presses
        ' Load.
        Using reader As StreamReader = File.OpenText(dlg.FileName)


            Me.txtData.Text = reader.ReadToEnd()
        End Using
    End Sub

    Private Sub btnPaste_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim data = Clipboard.GetDataObject()

        ' If the clipboard holds no text, GetData yields Nothing and the box ends up empty.
        Me.txtData.Text = TryCast(data.GetData(DataFormats.Text, True), String)
    End Sub

    Private Sub btnLoad_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Any exception during activation is caught at the end and shown in lblReq as its type
        ' name and message.
        Try


            If ActivationForm.IsEmpty(Me.txtData.Text) Then
                Me.lblReq.Text = StringTable.B(58547)
                Me.lblReq.Visible = True
                Return
            End If

            If Not ActivationForm.IsEmpty(Me.txtData.Text) Then
                Me.lblReq.Text = StringTable.B(58699)
                ' DoEvents lets the progress text paint before the blocking activation call.
                Application.DoEvents()


                ' Activation runs on a new object of the same runtime type as _license, so a
                ' failed attempt leaves the current license untouched. LicenseStorageMode and the
                ' two-letter settings are copied across before activating.
                Dim jp As CalendarState = (TryCast(Activator.CreateInstance(_license.GetType()), CalendarState))


                jp.LicenseStorageMode = _license.LicenseStorageMode
                jp.HG = _license.HG
                jp.SC = _license.SC
                jp.WF = _license.WF


                jp.RH = _license.RH
                jp.GG = _license.GG
                jp.DG = _license.DG


                ' Rejected shows a message and stops. Updated stores the pasted text, filtered to
                ' AllowedChars, as SerialNumber. Any other result goes on to the status check.
                Dim fate As ConnectionState = jp.ActivateLicense(Me.txtData.Text, String.Empty)


                If fate = ConnectionState.Rejected Then
                    Me.lblReq.Text = StringTable.B(58748)
                    Me.lblReq.Visible = True
                    Return
                ElseIf fate = ConnectionState.Updated Then
                    jp.SerialNumber = ActivationForm.FilterAllowedChars(Me.txtData.Text)
                End If


                If jp.LicenseStatus = ResultCode.Success Then

                    ' YB is called on the old instance before _license is switched to the new one.
                    _license.YB()
                    _license = jp
                End If

                ' Display any error that may have occured
                If (jp.LicenseStatus <> ResultCode.Success) Then


                    ' The message is the status name, plus the message of any exception that
                    ' GetStatusException returns for GB.
                    Dim st As String = (StringTable.B(58906) + jp.LicenseStatus.ToString())


                    Dim ipca As Exception = jp.GetStatusException(jp.GB)


                    If ipca IsNot Nothing Then
                        st += (StringTable.B(58931) + ipca.Message)
                    End If


                    Me.lblReq.Text = (StringTable.B(58966) + st)
                    Me.lblReq.Visible = True
                    Return

                End If

                ' Reached only on Success, which moves to the start panel p5.
                ShowPanel((p5))
            End If
        Catch ex As Exception
            Me.lblReq.Text = ex.GetType().ToString() + StringTable.B(59130) + ex.Message
            Me.lblReq.Visible = True
        End Try
    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowPanel((p1))
    End Sub

    Private Sub CloseButton_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal Sender As Object, ByVal e As System.EventArgs)
        _registerNow = True
        Me.Close()
    End Sub

    Private Sub btnHomeHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Any failure to launch the URL is swallowed, so the form stays open.
            OpenUrl((_purchaseUrl))
        Catch
        End Try
    End Sub

    Private Sub ActivationForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        ' Every close other than through Button1, including CloseButton and the window's close
        ' box, returns OK. Button1 leaves DialogResult unchanged.
        If Not _registerNow Then
            DialogResult = DialogResult.OK
        End If
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowPanel((p6))
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As EventArgs)


        Dim ann As DataObject = New DataObject(DataFormats.Text, CObj(Me.txtName.Text))

        Clipboard.SetDataObject(ann)
    End Sub

    Private Sub btnAct_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowPanel((p2))
    End Sub


    ''' <summary>
    ''' Nothing counts as empty, the same as a zero-length array. The String overload below follows
    ''' the same rule.
    ''' </summary>
    Friend Shared Function IsEmpty(ByVal data As Array) As Boolean
        If data IsNot Nothing Then
            Return (data.Length = 0)
        End If
        Return True
    End Function

    Friend Shared Function IsEmpty(ByVal data As String) As Boolean
        If data IsNot Nothing Then
            Return (data.Length = 0)
        End If
        Return True
    End Function
#End Region

#Region "Helpers"
    Friend Shared Function FilterAllowedChars(ByVal value As String) As String
        ' value must not be Nothing, because its Length is read first. Kept characters stay in
        ' their original order.
        Dim builder As StringBuilder = New StringBuilder(value.Length)

        For Each j As Char In value
            If (ActivationForm.AllowedChars.IndexOf(j) <> -1) Then
                builder.Append(j)
            End If
        Next
        Return builder.ToString()
    End Function


    Friend Shared Sub OpenUrl(ByVal url As String)
        Dim startdetails As ProcessStartInfo = New ProcessStartInfo(url, String.Empty)


        ' With UseShellExecute, the shell opens the URL through its registered handler using the
        ' verb from StringTable, and the window is requested maximized.
        startdetails.UseShellExecute = True
        startdetails.Verb = StringTable.B(54562)


        startdetails.WindowStyle = ProcessWindowStyle.Maximized


        Dim last As Process = Process.Start(startdetails)
    End Sub
#End Region

End Class
End Namespace
