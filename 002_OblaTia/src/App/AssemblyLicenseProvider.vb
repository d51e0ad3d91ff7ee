Imports System.Collections
Imports System.ComponentModel
Imports System.Reflection
Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Namespace App
''' <summary>
''' Hands out licenses from keys registered per type, saved by the designer, or embedded in
''' registered assemblies.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Friend Class AssemblyLicenseProvider
    Inherits System.ComponentModel.LicenseProvider

    Friend Shared LicenseByType As New System.Collections.Hashtable

    Friend Shared Assemblies As New System.Collections.ArrayList

    Public Shared Sub RegisterAssembly(ByVal licensedAssembly As System.Reflection.Assembly)
        Dim index As Integer = Assemblies.Add(licensedAssembly)
    End Sub

    ''' <summary>
    ''' A second registration for the same type replaces the first.
    ''' </summary>
    Public Shared Sub RegisterLicense(ByVal licensedType As System.Type, ByVal state As CalendarState)
        LicenseByType(licensedType) = state
    End Sub

    Public Shared Function GetLicenseFor(ByVal licensedType As Type) As CalendarState
        Return TryCast(LicenseByType(licensedType), CalendarState)
    End Function

    ''' <summary>
    ''' Any exception returns Nothing instead of throwing, whatever allowExceptions says.
    ''' </summary>
    Public Overrides Function GetLicense(ByVal context As LicenseContext, ByVal type As Type, ByVal instance As Object, ByVal allowExceptions As Boolean) As License
        Try
            Dim state As CalendarState = Nothing
            state = TryCast(LicenseByType(type), CalendarState)
            ' At design time a type with no registered state gets no license. Otherwise the key is
            ' saved into the license context.
            If context.UsageMode = LicenseUsageMode.Designtime Then
                If state Is Nothing Then
                    Return Nothing
                End If
                ' saves the key always when the designer asks. The user doesn't see the key in the property.
                If CodecHelper.IsEmptyOrNull(state.SerialNumber) Then state.HC()
                Dim savedKey As String = If(state.OF, state.RF(), state.SerialNumber)
                context.SetSavedLicenseKey(type, savedKey)
            Else
                ' A key saved by the designer takes precedence over embedded resources.
                Dim savedKey As String = context.GetSavedLicenseKey(type, Nothing)
                If Not CodecHelper.IsEmptyOrNull(savedKey) Then
                    state.SerialNumber = savedKey
                Else
                    ' get it from within one of the loaded assemblies
                    For Each licensedAssembly As Assembly In Assemblies
                        For Each resourceName As String In licensedAssembly.GetManifestResourceNames()
                            If resourceName.ToLower().EndsWith(StringTable.B(54521)) Then
                                Dim resourceStream As Stream = licensedAssembly.GetManifestResourceStream(resourceName)
                                If resourceStream IsNot Nothing Then
                                    Dim formatter As IFormatter = New BinaryFormatter()
                                    ' Each resource is expected to deserialize to an object array
                                    ' with a Hashtable at index 1, keyed by assembly-qualified
                                    ' type name.
                                    Dim content = TryCast(formatter.Deserialize(resourceStream), Object())
                                    resourceStream.Close()
                                    If content Is Nothing Then Continue For
                                    Dim keys = DirectCast(content(1), Hashtable)
                                    savedKey = TryCast(keys(type.AssemblyQualifiedName), String)
                                    If Not CodecHelper.IsEmptyOrNull(savedKey) Then
                                        state.SerialNumber = savedKey
                                    End If
                                End If
                            End If
                        Next
                    Next
                End If
                Return New CompiledLicense(state)
            End If
            Return New CompiledLicense(state)
        Catch
        End Try
        Return Nothing
    End Function
End Class
End Namespace
