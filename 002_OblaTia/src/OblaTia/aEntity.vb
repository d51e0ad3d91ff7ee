Namespace OblaTia

Public Class aEntity
    Public FirmFile As String 'File Name
    Public EntType As String 'Ent
    Public EntCode As String 'Code
    Public EntName As String    'Name
    Public EntAdr1 As String    'Address 1
    Public EntAdr2 As String    'Address 2
    Public EntContact As String 'Contact
    Public EntWork As String    'Work
    Public EntFax As String     'Fax
    Public EntMbl As String     'Mobile
    Public EntPgr As String     'Pager
    Public EntHome As String    'Home
    Public EntNotes As String   'Notes 
    Public EntEmail As String   'Email 
    Public Sub New()
    End Sub

End Class
End Namespace
