' A dialog for keeping a list of stored message entries, each with a lookup value, a subject and a
' body, and returning one of them to the caller. After every insert, update, delete or reorder,
' the list box is rebound from MessagesBLL.GetAll. sub_SetPosition then restores the selection
' from a 1-based position. Selecting an entry fills the edit boxes, and Use or a double-click
' copies the boxes into NewItem and closes with DialogResult OK. Callers set mylocation, NewItem
' and Calendaritem before showing the form, and Load reads the first two. Option Compare Text
' makes the string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Windows.Forms.Calendar
Imports OblaTia.OblaTia
Imports App

Namespace OblaTia
Public Class frmLookupMessages
    Private Const Origvalue As String = "LookupValue"

    Private _NewItem As MyMessages
    Private _CalendarItem As CalendarItem
    Private _MyMessageCollection As New MyMessagesCollection

    Private _StoreCal As CalendarItem

    Public mylocation As Point

    ''' <summary>
    ''' FormulaTest_Click reads this item's Tag as the test record when no firm file number is
    ''' typed.
    ''' </summary>
    Public Property Calendaritem As CalendarItem
        Get
            If _StoreCal IsNot Nothing Then
                Return _StoreCal
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As CalendarItem)
            _StoreCal = value
        End Set
    End Property

    ''' <summary>
    ''' Reading NewItem creates an empty MyMessages on first access, so Use and double-click always
    ''' have an object to fill.
    ''' </summary>
    Public Property NewItem() As MyMessages
        Get
            If _NewItem Is Nothing Then _NewItem = New MyMessages
            Return _NewItem
        End Get
        Set(ByVal value As MyMessages)
            _NewItem = value
        End Set
    End Property

    Private Sub frmLookupMessages_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Escape closes without setting DialogResult, so a caller using ShowDialog sees Cancel
        ' rather than OK.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmLookupMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = mylocation
        ReloadData()
        ' The backing field is tested instead of the property, so a caller-supplied item is shown
        ' and no empty item is created just by loading.
        If Not _NewItem Is Nothing Then
            LookupValueBox.Text = NewItem.LookupValue
            MessageBodyBox.Text = NewItem.EmailMessage
            SubjectBox.Text = NewItem.EmailSubject
        End If

    End Sub

    Private Sub btnAddEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddButton.Click
        Dim MyBll As New MessagesBLL

        If LookupValueBox.Text.Length > 0 Then
            MyBll.InsertNew(LookupValueBox.Text, MessageBodyBox.Text, SubjectBox.Text)
            ReloadData()
        End If
        ' This runs even when nothing was inserted. Passing Count selects the last row, e.g. with
        ' 5 rows, sub_SetPosition(5) selects index 4.
        Dim PosToSet As Integer
        PosToSet = LookupList.Items.Count
        sub_SetPosition(PosToSet)

    End Sub

    Private Sub ReloadData()
        ' The old binding is dropped before the freshly fetched collection is assigned, and the
        ' display member is reapplied after each rebind.
        LookupList.DataSource = Nothing
        Dim mybll As New MessagesBLL
        _MyMessageCollection = mybll.GetAll()
        LookupList.DataSource = _MyMessageCollection
        LookupList.DisplayMember = "LookupValue"
    End Sub

    Private Sub btnUseEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseButton.Click
        NewItem.EmailMessage = MessageBodyBox.Text
        ' LookupList.Text is the display text of the selected row, its LookupValue, not the
        ' possibly edited LookupValueBox.
        NewItem.LookupValue = LookupList.Text
        NewItem.EmailSubject = SubjectBox.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnUpdateEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateButton.Click
        Dim mybll As New MessagesBLL
        Dim PosToSet As Integer

        ' The index is captured before ReloadData resets the selection. Adding 1 later converts it
        ' to the 1-based position that sub_SetPosition expects.
        PosToSet = LookupList.SelectedIndex

        Dim curMessages As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)
        If Not curMessages Is Nothing Then
            Dim id As String = curMessages.ID
            Dim Results As Boolean = mybll.UpdateByID(id, LookupValueBox.Text, MessageBodyBox.Text, SubjectBox.Text)
        End If
        ReloadData()
        sub_SetPosition(PosToSet + 1)
    End Sub


    ''' <summary>
    ''' Takes a 1-based position and selects index position-1, treating 0 as 1. With 3 rows:
    ''' position 2 selects index 1, position 0 selects index 0, position 4 falls to the last index
    ''' 2, and an empty list sets index -1.
    ''' </summary>
    Private Sub sub_SetPosition(ByVal SetPosition As Integer)
        If LookupList.Items.Count >= SetPosition AndAlso LookupList.Items.Count > 0 Then
            If SetPosition = 0 Then
                SetPosition = 1
            End If
            LookupList.SelectedIndex = SetPosition - 1
        Else
            LookupList.SelectedIndex = LookupList.Items.Count - 1
        End If
    End Sub

    Private Sub btnDeleteEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteButton.Click
        Dim mybll As New MessagesBLL
        Dim PosToSet As Integer

        ' After a delete, the same position lands on the following entry. Deleting index 2 of 4
        ' leaves 3 rows, and position 3 selects index 2. Deleting the last row falls back to the
        ' new last index.
        PosToSet = LookupList.SelectedIndex
        Dim curMessages As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)
        If Not curMessages Is Nothing Then
            mybll.DeleteById(curMessages.ID)
        End If
        ReloadData()
        sub_SetPosition(PosToSet + 1)
    End Sub

    Private Sub lbLookupValue_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LookupList.MouseDoubleClick

        NewItem.EmailMessage = MessageBodyBox.Text
        NewItem.LookupValue = LookupList.Text
        NewItem.EmailSubject = SubjectBox.Text

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lbLookupValue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LookupList.SelectedIndexChanged

        ' Any exception here ends the handler silently, leaving the boxes with whatever they held
        ' before.
        Try
            If Not LookupList.SelectedItem Is Nothing Then
                Dim curMessage As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)
                MessageBodyBox.Text = curMessage.EmailMessage
                SubjectBox.Text = curMessage.EmailSubject
                IdBox.Text = curMessage.ID
                LookupValueBox.Text = curMessage.LookupValue
            End If
        Catch er As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub FormulaTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormulaTestButton.Click
        Dim myFilePath, PxPath As String
        Dim mysoftpro As MySoftProData = Nothing
        myFilePath = ""
        PxPath = ""
        Dim myPfPx As New ProFormDataLayer
        ' Any non-empty firm file number takes precedence over the calendar item's Tag.
        If TestFirmFileBox.Text > "" Then
            mysoftpro = myPfPx.GetByFirmFile(DataAccess.DataHost.MainForm.MyCompanySettings.ProFormVersion, TestFirmFileBox.Text)
        ElseIf Not Calendaritem.Tag Is Nothing Then
            mysoftpro = DirectCast(Calendaritem.Tag, MySoftProData)
        End If

        If Not mysoftpro Is Nothing Then
            ' Each text is first filled from the record and then has its embedded expressions
            ' evaluated. myFilePath ends up holding the subject and PxPath the message.
            myFilePath = SetupHelper.FillTemplate(SubjectBox.Text, mysoftpro)
            myFilePath = SetupHelper.EvaluateEmbeddedExpression(myFilePath)
            PxPath = SetupHelper.FillTemplate(MessageBodyBox.Text, mysoftpro)
            PxPath = SetupHelper.EvaluateEmbeddedExpression(PxPath)
            MsgBox("Subject = " & myFilePath & vbCrLf & vbCrLf & " Message = " & PxPath, MsgBoxStyle.OkOnly, StringTable.B(39171))
        Else
            ' Also shown when the firm file lookup returns Nothing.
            MsgBox("Enter in a firm file # to test on")
        End If

    End Sub

    Private Sub btnMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveUpButton.Click
        ' Index 0 cannot move up. The non-short-circuit And evaluates both bounds.
        If LookupList.SelectedIndex > 0 And LookupList.SelectedIndex < LookupList.Items.Count Then
            Dim LevelZero As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)
            ' LevelZero is captured before the selection moves. Moving it raises
            ' SelectedIndexChanged, which refills the edit boxes.
            LookupList.SelectedIndex = LookupList.SelectedIndex - 1
            Dim PosToSet As Integer = LookupList.SelectedIndex
            Dim LevelOne As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)

            Dim IDzero As Integer = CInt(LevelZero.ID)
            Dim IDone As Integer = CInt(LevelOne.ID)

            Dim myBll As New MessagesBLL
            ' The two rows exchange content under their existing IDs rather than changing IDs.
            ' Moving index 3 up gives PosToSet 2, and sub_SetPosition(3) selects index 2.
            Dim boolTestZero As Boolean = myBll.UpdateByID(CStr(IDone), LevelZero.LookupValue, LevelZero.EmailMessage, LevelZero.EmailSubject)
            Dim boolTestOne As Boolean = myBll.UpdateByID(CStr(IDzero), LevelOne.LookupValue, LevelOne.EmailMessage, LevelOne.EmailSubject)

            ReloadData()
            sub_SetPosition(PosToSet + 1)

        End If

    End Sub

    Private Sub btnMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoveDownButton.Click
        ' Moving down requires a selection (not -1) that is not already the last row.
        If LookupList.SelectedIndex > -1 And LookupList.SelectedIndex < (LookupList.Items.Count - 1) Then
            Dim LevelZero As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)
            LookupList.SelectedIndex = LookupList.SelectedIndex + 1
            Dim PosToSet As Integer = LookupList.SelectedIndex
            Dim LevelOne As MyMessages = DirectCast(LookupList.SelectedItem, MyMessages)

            Dim IDzero As Integer = CInt(LevelZero.ID)
            Dim IDone As Integer = CInt(LevelOne.ID)

            Dim myBll As New MessagesBLL
            Dim boolTestZero As Boolean = myBll.UpdateByID(CStr(IDone), LevelZero.LookupValue, LevelZero.EmailMessage, LevelZero.EmailSubject)
            Dim boolTestOne As Boolean = myBll.UpdateByID(CStr(IDzero), LevelOne.LookupValue, LevelOne.EmailMessage, LevelOne.EmailSubject)
            ReloadData()
            ' Moving index 1 down in 4 rows gives PosToSet 2, and position 3 selects index 2, the
            ' row's new place.
            sub_SetPosition(PosToSet + 1)

        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

End Class
End Namespace
