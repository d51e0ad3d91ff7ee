' Defines one match rule, made of a value to match plus the property, hatch colour and image
' alignment to apply, all held as strings. Also defines the typed CollectionBase list that
' CustomDisplay.UpdateItems holds.
Imports CalLib = System.Windows.Forms.Calendar
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports App
Namespace OblaTia
    Public Class MatchValueList
        Public MatchValue As String
        Public PropertyToApply As String
        Public HatchColor As String
        Public ImageAlignment As String
        ''' <summary>
        ''' GetMatchValue and GetPropertyToApply are read-only views of the public fields, which can
        ''' still be set directly.
        ''' </summary>
        Public ReadOnly Property GetMatchValue() As String
            Get
                Return MatchValue
            End Get
        End Property
        Public ReadOnly Property GetPropertyToApply() As String
            Get
                Return PropertyToApply
            End Get
        End Property

    End Class

    Public Class MatchValueListCollection : Inherits CollectionBase
        Public Sub Add(ByVal Value As MatchValueList)
            Dim res As Integer = List.Add(Value)
        End Sub
        Public Sub Remove(ByVal index As Integer)

            If index > Count - 1 Or index < 0 Then
                MessageBox.Show(StringTable.LanguageID(43635))
                Exit Sub
            End If

            List.RemoveAt(index)

        End Sub
        Public Sub RemoveItem(ByVal ob As MatchValueList)
            ' Skipping Nothing avoids CollectionBase's ArgumentNullException; a rule not in the
            ' list still raises ArgumentException.
            If Not ob Is Nothing Then
                List.Remove(ob)
            Else

            End If
        End Sub
        Default Public ReadOnly Property Item(ByVal index As Integer) As MatchValueList
            Get
                Return DirectCast(List.Item(index), MatchValueList)
            End Get
        End Property

    End Class
End Namespace
