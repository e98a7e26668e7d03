''' <summary>
''' Area units numbered from one, so the default value zero names none of them.
''' </summary>
Public Enum LandReclamationUnits
	Hectares = 1
	KmSquared = 2
	Acres = 3
	MilesSquared = 4
End Enum
