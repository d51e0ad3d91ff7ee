' Pairs two FlagHolder values that are fixed at construction: a source that must be disabled and a
' target that must be enabled.
Namespace App

Friend Class EndpointPair

	Private ReadOnly _source As FlagHolder

	Private ReadOnly _target As FlagHolder

	Friend Sub New(ByVal sourceFlag As FlagHolder, ByVal targetFlag As FlagHolder)
		' Both checks run before either field is assigned, so a rejected pair throws
		' ArgumentException before any field is set.
		If sourceFlag.Enabled Then
			Throw New ArgumentException(StringTable.B(54856), StringTable.B(54899))
		End If
		If Not targetFlag.Enabled Then
			Throw New ArgumentException(StringTable.B(54930), StringTable.B(54975))
		End If
		Me._source = sourceFlag
		Me._target = targetFlag
	End Sub

	Friend ReadOnly Property Source() As FlagHolder
		Get
			Return Me._source
		End Get
	End Property

	Friend ReadOnly Property Target() As FlagHolder
		Get
			Return Me._target
		End Get
	End Property

End Class

End Namespace
