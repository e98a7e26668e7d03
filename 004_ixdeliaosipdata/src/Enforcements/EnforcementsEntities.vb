Imports System.CodeDom.Compiler
Imports System.Data.Services.Client

Namespace Enforcements
	Partial Public Class EnforcementsEntities
		Inherits DataServiceContext

		''' <summary>
		''' Initialize a new EnforcementsEntities object.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Public Sub New(ByVal serviceRoot As Uri)
			MyBase.New(serviceRoot)
			' Both resolvers are installed before OnContextCreated runs, so any setup there
			' already sees the type mapping.
			Me.ResolveName = AddressOf ResolveNameFromType
			Me.ResolveType = AddressOf ResolveTypeFromName
			' OnContextCreated is a partial method with an empty declaration. The call has no
			' effect unless an implementing body is supplied.
			Me.OnContextCreated()
		End Sub

		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Partial Private Sub OnContextCreated()
		End Sub

		''' <summary>
		''' Since the namespace configured for this service reference
		''' in Visual Studio is different from the one indicated in the
		''' server schema, use type-mappers to map between the two.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Protected Function ResolveTypeFromName(ByVal typeName As String) As Type

			' "EnforcementsModel" is 17 characters, so Substring(17) keeps the leading dot.
			' Example: "EnforcementsModel.Enforcement" becomes ".Enforcement", then
			' "ixdelia.osip.data.Enforcements.Enforcement". The 17 must change if the prefix does.
			If typeName.StartsWith("EnforcementsModel", StringComparison.OrdinalIgnoreCase) Then
				' Searches only this assembly. False makes an unknown name return Nothing instead
				' of throwing.
				Return Me.GetType().Assembly.GetType(String.Concat(EnforcementsEntities.ROOTNAMESPACE + "Enforcements", typeName.Substring(17)), False)
			End If

			Return Nothing

		End Function

		''' <summary>
		''' Since the namespace configured for this service reference
		''' in Visual Studio is different from the one indicated in the
		''' server schema, use type-mappers to map between the two.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Protected Function ResolveNameFromType(ByVal clientType As Type) As String

            ' Only types directly in the Enforcements namespace are mapped, ignoring case. A type
            ' in a nested namespace returns Nothing.
            If clientType.Namespace.Equals(EnforcementsEntities.ROOTNAMESPACE + "Enforcements", StringComparison.OrdinalIgnoreCase) Then
                ' Inverse of ResolveTypeFromName: the class name is kept, so client class names
                ' must equal the server type names.
                Return "EnforcementsModel." + clientType.Name
            End If

            Return Nothing

		End Function

		''' <summary>
		''' There are no comments for Classifications in the schema.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Public ReadOnly Property Classifications() As DataServiceQuery(Of Classification)
			Get
				' Created on first read and cached, so every later read returns the same query
				' instance.
				If (Me._Classifications Is Nothing) Then
					Me._Classifications = Me.CreateQuery(Of Classification)("Classifications")
				End If
				Return Me._Classifications
			End Get
		End Property
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Private _Classifications As DataServiceQuery(Of Classification)

		''' <summary>
		''' There are no comments for Enforcements in the schema.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Public ReadOnly Property Enforcements() As DataServiceQuery(Of Enforcement)
			Get
				If (Me._Enforcements Is Nothing) Then
					Me._Enforcements = Me.CreateQuery(Of Enforcement)("Enforcements")
				End If
				Return Me._Enforcements
			End Get
		End Property
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Private _Enforcements As DataServiceQuery(Of Enforcement)

		''' <summary>
		''' There are no comments for Classifications in the schema.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Public Sub AddToClassifications(ByVal classification As Classification)
			' The set name must match the service's entity set. The object is only tracked as
			' added until SaveChanges sends it.
			MyBase.AddObject("Classifications", classification)
		End Sub

		''' <summary>
		''' There are no comments for Enforcements in the schema.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Public Sub AddToEnforcements(ByVal enforcement As Enforcement)
			MyBase.AddObject("Enforcements", enforcement)
		End Sub

		''' <summary>
		''' Cuts the namespace just before its last "Enforcements", keeping the trailing dot.
		''' Example: "ixdelia.osip.data.Enforcements" gives "ixdelia.osip.data.". A root namespace in
		''' front of it is kept.
		''' </summary>
		<GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
		Private Shared ROOTNAMESPACE As String = GetType(EnforcementsEntities).Namespace.Remove(GetType(EnforcementsEntities).Namespace.LastIndexOf("Enforcements"))
	End Class
End Namespace
