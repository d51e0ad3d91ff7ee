''' <summary>
''' Holds the rule data for a configurable display. Each CustomDisplay pairs a Master name and a
''' PropertyToControl name with a MatchValueListCollection of MatchValueList entries. The collection
''' classes are typed wrappers over CollectionBase, and their index-based Remove methods show a
''' message box instead of throwing. ImageAlignmentCollection fills itself when it is constructed.
''' SettlementStatusClass builds its status list once and then caches it.
''' </summary>
Public Class MatchValueList
    Implements System.ICloneable
    Public MatchValue As String
    Public PropertyToApply As String
    Public HatchColor As String
    Public ImageAlignment As String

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

    ''' <summary>
    ''' MemberwiseClone copies the four String fields, and strings are immutable, so changing a
    ''' field on the copy leaves the original unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class

Public Class MatchValueListCollection
    Inherits CollectionBase
    Implements System.ICloneable
    Public Sub Add(ByVal Value As MatchValueList)
        List.Add(Value)
    End Sub

    ''' <summary>
    ''' Valid indexes run from 0 to Count - 1. With Count 3, an index of 3 or -1 shows the message
    ''' box and removes nothing, and no exception reaches the caller.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        ' Check to see if there is a data object at the supplied index.
        If index > Count - 1 Or index < 0 Then
            ' If no data object exists at the supplied index, show a message.
            System.Windows.Forms.MessageBox.Show("No data object exists in the list at index: ")
        Else
            ' If a data object exists at the supplied index, remove it.
            List.RemoveAt(index)
        End If
    End Sub

    Public Sub RemoveItem(ByVal ob As MatchValueList)
        ' List.Remove matches with Equals, which this class does not override, so only the same
        ' instance is matched. Nothing is filtered out before the call.
        If Not ob Is Nothing Then List.Remove(ob)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As MatchValueList
        Get
            Return CType(List.Item(index), MatchValueList)
        End Get
    End Property

    ''' <summary>
    ''' Builds a new collection and adds a clone of each entry, so edits, additions or removals in
    ''' the copy leave this collection unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim newobject As New MatchValueListCollection
        For Each mv As MatchValueList In List
            newobject.Add(CType(mv.Clone, MatchValueList))
        Next
        Return newobject
    End Function
End Class
Public Class ImageAlignment
    Private _display, _value As String
    Public Property Display() As String
        Get
            Return _display
        End Get
        Set(ByVal value As String)
            _display = value
        End Set
    End Property
    Public Property Value() As String
        Get
            Return _value
        End Get
        Set(ByVal value As String)
            _value = value
        End Set
    End Property
End Class
Public Class ImageAlignmentCollection
    Inherits CollectionBase
    ''' <summary>
    ''' The constructor seeds two entries, so a new collection already has Count 2: index 0 stores
    ''' Center, and index 1 displays Fit to Control and stores StretchImage.
    ''' </summary>
    Sub New()
        Dim imga As New ImageAlignment
        imga.Display = "Center"
        imga.Value = "Center"
        Me.Add(imga)
        imga = New ImageAlignment
        imga.Display = "Fit to Control"
        imga.Value = "StretchImage"
        Me.Add(imga)
    End Sub
    Public Sub Add(ByVal Value As ImageAlignment)
        List.Add(Value)
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As ImageAlignment
        Get
            Return CType(List.Item(index), ImageAlignment)
        End Get
    End Property
End Class
Public Class CustomDisplay
    Private _master, _propertytocontrol As String
    Private _updateitems As MatchValueListCollection
    Public Property PropertyToControl() As String
        Get
            Return _propertytocontrol
        End Get
        Set(ByVal value As String)
            _propertytocontrol = value
        End Set
    End Property
    Public Property Master() As String
        Get
            Return _master
        End Get
        Set(ByVal value As String)
            _master = value
        End Set
    End Property
    ''' <summary>
    ''' A read never returns Nothing. A missing collection, including one set to Nothing through the
    ''' setter, is replaced by an empty one on the next read, and RemoveOne and RemoveItem rely on
    ''' this when they read Count.
    ''' </summary>
    Public Property UpdateItems() As MatchValueListCollection
        Get
            If _updateitems Is Nothing Then
                _updateitems = New MatchValueListCollection
            End If
            Return _updateitems
        End Get
        Set(ByVal Value As MatchValueListCollection)
            _updateitems = Value
        End Set
    End Property

End Class
Public Class CustomDisplayCollection
    Inherits CollectionBase

    Public Sub Add(ByVal Value As CustomDisplay)
        List.Add(Value)
    End Sub

    Public Sub Remove(ByVal index As Integer)
        ' Check to see if there is a data object at the supplied index.
        If index > Count - 1 Or index < 0 Then
            ' If no data object exists at the supplied index, show a message.
            System.Windows.Forms.MessageBox.Show("No data object exists in the list at index: ")
        Else
            ' If a data object exists at the supplied index, remove it.
            List.RemoveAt(index)
        End If
    End Sub

    ''' <summary>
    ''' Scans every entry and keeps the last one whose Master and PropertyToControl equal the
    ''' arguments and whose UpdateItems is empty, so entries that still hold rules are kept.
    ''' Example: if the first matching entry is empty and the second holds two rules, the first is
    ''' removed.
    ''' </summary>
    Public Sub RemoveOne(ByVal Master As String, ByVal PropertyToControl As String)
        Dim found As Boolean = False
        Dim newcd As CustomDisplay = Nothing
        For Each cd As CustomDisplay In Me
            If Master = cd.Master Then
                If PropertyToControl = cd.PropertyToControl Then
                    If cd.UpdateItems.Count = 0 Then
                        found = True
                        newcd = cd
                    End If
                End If
            End If
        Next
        ' Removal waits until the loop has finished, because changing the list while For Each
        ' enumerates it would make the enumerator throw. At most one entry is removed per call.
        If found Then List.Remove(newcd)
    End Sub
    ''' <summary>
    ''' Matches on the Master and PropertyToControl values rather than on the instance, so ob does
    ''' not have to be in the list itself. The same empty-UpdateItems rule and last-match choice as
    ''' RemoveOne apply.
    ''' </summary>
    Public Sub RemoveItem(ByVal ob As CustomDisplay)
        Dim found As Boolean = False
        Dim newcd As CustomDisplay = Nothing
        If Not ob Is Nothing Then
            For Each cd As CustomDisplay In Me
                If ob.Master = cd.Master Then
                    If ob.PropertyToControl = cd.PropertyToControl Then
                        If cd.UpdateItems.Count = 0 Then
                            found = True
                            newcd = cd
                        End If
                    End If
                End If
            Next
            If found Then List.Remove(newcd)
        End If
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As CustomDisplay
        Get
            Return CType(List.Item(index), CustomDisplay)
        End Get
    End Property

End Class

Public Class SettlementStatusClass
    Private _status As List(Of String)
    ''' <summary>
    ''' Uses an exact, case-sensitive comparison across all of nml. _status must already exist,
    ''' which GetStatus ensures before the first call.
    ''' </summary>
    Private Sub AddUnlessListed(ByVal var As String, ByVal nml As List(Of String))
        Dim listed As Boolean = False
        For Each itm In nml
            If itm.ToString = var Then
                listed = True
            End If
        Next
        If Not listed Then _status.Add(var)
    End Sub
    ''' <summary>
    ''' The list is built only on the first read and leaves out names found in nml. Later reads
    ''' return the cached list and ignore their nml argument. Example: a first read with nml holding
    ''' Done and CLOSED gives eight entries. Setting Nothing makes the next read rebuild the list.
    ''' </summary>
    Public Property GetStatus(ByVal nml As List(Of String)) As List(Of String)
        Get
            If _status Is Nothing Then
                _status = New List(Of String)

                AddUnlessListed("Document Executed", nml)
                AddUnlessListed("Done", nml)
                AddUnlessListed("DOCS READY FOR PICK UP @ PROCESSOR'S", nml)
                AddUnlessListed("Awaiting Fax", nml)

                AddUnlessListed("Contract Delivered to Banker", nml)
                AddUnlessListed("Delivered Contract", nml)
                AddUnlessListed("CLOSED", nml)
                AddUnlessListed("SCHEDULED", nml)
                AddUnlessListed("Pending", nml)
                AddUnlessListed("Other", nml)
            End If
            Return _status
        End Get
        Set(ByVal value As List(Of String))
            _status = value
        End Set
    End Property
End Class
