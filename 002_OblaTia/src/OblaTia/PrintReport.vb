' Builds a report of dated items for the range set by two date pickers and shows it in a report
' viewer. ReadData walks the main form's item list and takes each item's date, time and text
' either from its stored settings or from a copied item. It keeps the items that fall within the
' pickers' range and binds them to the viewer. When a picker changes, the span of dates seen so
' far goes to the main form so it can load more calendar data before the report is rebuilt.
Option Compare Text

Imports App
Imports OblaTia.OblaTia

Namespace OblaTia
Public Class PrintReport

    Public dtp As MySoftProDataCollection
    ' Parts of a short time such as "9:30 AM": its divider, the hour 12 (which counts as 0) and
    ' the morning marker.
    Private Const gc4Div As String = ":"
    Private Const gc12 As String = "12"
    Private Const gc24 As String = "0"
    Private Const gc4Pm As String = "AM"
     
    ''' <summary>
    ''' Span of item dates seen so far. Both bounds start at today, so the span always includes
    ''' today, and ReadData only ever widens it.
    ''' </summary>
    Private mlMinDate As DateTime = Today
    Private mlMaxDate As DateTime = Today
     
     
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    ''' <summary>
    ''' Turns a short time into minutes after midnight. For "9:30 PM" the hour becomes 9+12=21,
    ''' giving 21*60+30=1290. For "12:15 AM", 12 maps to 0, giving 15. Empty or unparseable text
    ''' yields 0, and Option Compare Text makes the AM check case-insensitive.
    ''' </summary>
    Private Shared Function GetMinutes(ByVal strTime As String) As Integer

        GetMinutes = 0
        Try
            If Not strTime Is Nothing And strTime > "" Then
                Dim iHour As String = strTime.Substring(0, strTime.IndexOf( _
                    gc4Div))

                Dim iMin As String = strTime.Substring(strTime.IndexOf( _
                    gc4Div) + 1, 2)

                Dim strPM As String = strTime.Substring(strTime.Length - 2, 2)
                Dim iHr As Integer = 0
                If iHour = gc12 Then iHour = gc24
                If strPM = gc4Pm Then
                    iHr = CInt(iHour)
                    GetMinutes = CInt(iMin)
                Else
                    iHr = CInt(iHour) + 12
                    GetMinutes = CInt(iMin)
                End If
                GetMinutes = GetMinutes + iHr * 60
            End If
        Catch ex As Exception

        End Try
    End Function
     
 
    Private Sub ReadData()
        ReportViewerControl.Clear()
        Dim iList As New MyReportDataCollection()
        For Each P As MySoftProData In DataAccess.DataHost.MainForm.MySpData
            Dim idt As New MyReportData
            Dim strTimeForSort As String = ""
            ' is a copy no need to read calendar again
            If P.ItemText Is Nothing Then 'not copied
                ' Items with no stored date key keep the default start date and so fall outside
                ' the picker range below.
                If P.SettDate > 0 Then
                    idt.StartDate = CDate(SetupHelper.ToShortDateFromKey(P.SettDate))
                    idt.StartTime = P.SettTime
                    idt.Text = SetupHelper.EvaluateEmbeddedExpression(SetupHelper.FillTemplate(DataAccess.DataHost.MainForm.MyCompanySettings.ReportText, P))
                    strTimeForSort = P.SettTime
                End If
            Else
                idt.StartDate = P.StartDate.Date
                idt.StartTime = P.StartDate.ToShortTimeString
                idt.Text = P.ItemText
                strTimeForSort = P.StartDate.ToShortTimeString
            End If
            If idt.StartDate > Date.MinValue Then
                If mlMinDate > idt.StartDate Then
                    mlMinDate = idt.StartDate
                End If
            End If
            If mlMaxDate < idt.StartDate Then
                mlMaxDate = idt.StartDate
            End If
            ' The start picker counts by date only, while the end picker counts by its full value.
            ' SortDate is the start date plus the time's minutes, so 9:30 PM adds 1290 minutes.
            If idt.StartDate >= StartPicker.Value.Date And idt.StartDate <= _
                EndPicker.Value Then
                idt.SortDate = idt.StartDate.AddMinutes(GetMinutes( _
                    strTimeForSort))
                iList.Add(idt)
            End If
        Next
        ReportBindingSource.DataSource = iList
        ReportViewerControl.RefreshReport()

    End Sub

    
    Private Sub PrintReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadData()
    End Sub
     
    Private Sub dtpStart_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles StartPicker.TextChanged, _
        EndPicker.TextChanged
        Me.Cursor = Cursors.WaitCursor

        ' The main form is asked to load data for the new range, given the span already seen,
        ' before ReadData reads its item list again.
        DataAccess.DataHost.MainForm.CalendarCheckForMoreData(mlMinDate, _
            mlMaxDate, StartPicker.Value, EndPicker.Value)
        ReadData()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub dtpEnd_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor

        DataAccess.DataHost.MainForm.CalendarCheckForMoreData(mlMinDate, _
            mlMaxDate, StartPicker.Value, EndPicker.Value)
        ReadData()
        Me.Cursor = Cursors.Default
    End Sub
     
End Class
End Namespace
