Imports System.Windows.Forms.Calendar

Namespace OblaTia
''' <summary>
''' Edits an OblaTia calendar item (or a new one) and stores it through OblaTiaCalendarDataBll.
''' </summary>
Public Class frmAddEditItem
    Inherits Form
    Friend WithEvents HeaderLabel As New Label With {.Location = New Point(12, 9), .AutoSize = True}
    Friend WithEvents StartDatePicker As New DateTimePicker With {.Location = New Point(12, 32), .Width = 150, .Format = DateTimePickerFormat.Short}
    Friend WithEvents StartTimePicker As New DateTimePicker With {.Location = New Point(170, 32), .Width = 110, .Format = DateTimePickerFormat.Time, .ShowUpDown = True}
    Friend WithEvents EndDatePicker As New DateTimePicker With {.Location = New Point(12, 60), .Width = 150, .Format = DateTimePickerFormat.Short}
    Friend WithEvents EndTimePicker As New DateTimePicker With {.Location = New Point(170, 60), .Width = 110, .Format = DateTimePickerFormat.Time, .ShowUpDown = True}
    Friend WithEvents SubjectBox As New TextBox With {.Location = New Point(12, 88), .Width = 268}
    Friend WithEvents SaveButton As New Button With {.Location = New Point(124, 118), .Text = "Save"}
    Friend WithEvents CloseButton As New Button With {.Location = New Point(205, 118), .Text = "Cancel", .DialogResult = DialogResult.Cancel}
    Public MyCompanySettings As CompanySetup
    Public MyUserSettings As UserSetup
    Public TheCalendarItem As CalendarItem

    Public Sub New()
        Text = "Calendar Item"
        ClientSize = New Size(292, 152)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange(New Control() {HeaderLabel, StartDatePicker, StartTimePicker, EndDatePicker, EndTimePicker, SubjectBox, SaveButton, CloseButton})
        AcceptButton = SaveButton
        CancelButton = CloseButton
    End Sub

    Private Sub OnLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' An item that is on the calendar already shows its own times and text.
        If TheCalendarItem IsNot Nothing AndAlso TheCalendarItem.Tag IsNot Nothing Then
            StartDatePicker.Value = TheCalendarItem.StartDate
            StartTimePicker.Value = TheCalendarItem.StartDate
            EndDatePicker.Value = TheCalendarItem.EndDate
            EndTimePicker.Value = TheCalendarItem.EndDate
            SubjectBox.Text = TheCalendarItem.Text
        End If
    End Sub

    Private Sub OnSave(ByVal sender As Object, ByVal e As EventArgs) Handles SaveButton.Click
        Dim startAt As Date = StartDatePicker.Value.Date + StartTimePicker.Value.TimeOfDay
        Dim endAt As Date = EndDatePicker.Value.Date + EndTimePicker.Value.TimeOfDay
        Dim data As OblaTia.MySoftProData = TryCast(TheCalendarItem.Tag, OblaTia.MySoftProData)
        Dim store As New OblaTiaCalendarDataBll
        If data IsNot Nothing AndAlso data.ItemId > "" Then
            store.UpdateByID(data.ItemId, startAt, endAt, SubjectBox.Text, data.FirmFile, data.ItemImage, "", "", "", MyCompanySettings.NewItemColor)
        Else
            store.InsertRecord(startAt, endAt, SubjectBox.Text, If(data Is Nothing, "", data.FirmFile), "", "", "", "", MyCompanySettings.NewItemColor)
        End If
        TheCalendarItem.StartDate = startAt
        TheCalendarItem.EndDate = endAt
        TheCalendarItem.Text = SubjectBox.Text
        If Not TheCalendarItem.Calendar.Items.Contains(TheCalendarItem) Then TheCalendarItem.Calendar.Items.Add(TheCalendarItem)
        TheCalendarItem.Calendar.Invalidate(TheCalendarItem)
        Close()
    End Sub
End Class
End Namespace
