' Gives client code a WCF Data Services context over a remote service with eight entity sets,
' ranging from emission categories and facilities to pollutant and oil sands summaries. The
' constructor binds the context to the service root and installs two resolvers. These translate
' between server type names starting with "SpecGasModel" and the classes in this namespace, using
' the shared ROOTNAMESPACE prefix computed once per type. Each read property hands out a cached
' query that runs only when enumerated. Each AddTo method only queues an entity for insertion,
' which reaches the service on a later SaveChanges call on the base context.
Namespace SpecGas

    '''<summary>
    '''There are no comments for SpecGasEntities in the schema.
    '''</summary>
    Public Class SpecGasEntities
        Inherits System.Data.Services.Client.DataServiceContext

        '''<summary>
        '''Initialize a new SpecGasEntities object.
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub New(ByVal serviceRoot As Global.System.Uri)
            ' Every query and insert below is addressed relative to this root, so the entity set
            ' names passed to CreateQuery and AddObject are appended to it.
            MyBase.New(serviceRoot)
            ' ResolveName is consulted when entities are sent to the service, turning a local
            ' class into the type name the server expects; setting it in the constructor means
            ' every insert from this context goes through it.
            Me.ResolveName = New Global.System.Func(Of Global.System.Type, String)(AddressOf Me.ResolveNameFromType)
            ' ResolveType is consulted while materializing feed results, mapping each server type
            ' name back to a class in this assembly so results come back as the local entity
            ' classes.
            Me.ResolveType = New Global.System.Func(Of String, Global.System.Type)(AddressOf Me.ResolveTypeFromName)
        End Sub
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Protected Function ResolveTypeFromName(typeName As String) As Global.System.Type
            ' The prefix test ignores case, and any name outside the SpecGasModel schema yields
            ' Nothing instead of a type.
            If (typeName.StartsWith("SpecGasModel", Global.System.StringComparison.OrdinalIgnoreCase) = True) Then
                ' Substring(12) drops the 12 characters of "SpecGasModel" but keeps the dot, so
                ' with a namespace of Root.SpecGas the name "SpecGasModel.Facility" becomes
                ' "Root.SpecGas.Facility"; the False argument makes an unknown class come back as
                ' Nothing rather than throwing.
                Return Me.GetType().Assembly.GetType(([String].Concat(SpecGasEntities.ROOTNAMESPACE + "SpecGas", typeName.Substring(12))), False)
            End If
            Return Nothing
        End Function
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Protected Function ResolveNameFromType(clientType As Global.System.Type) As String
            ' Only classes sitting directly in this namespace are renamed; the match ignores case
            ' and reuses the same ROOTNAMESPACE prefix as ResolveTypeFromName, so the two
            ' functions invert each other.
            If (clientType.Namespace.Equals((SpecGasEntities.ROOTNAMESPACE + "SpecGas"), Global.System.StringComparison.OrdinalIgnoreCase) = True) Then
                ' For example the local Facility class becomes "SpecGasModel.Facility", the name
                ' ResolveTypeFromName turns back into Facility.
                Return ("SpecGasModel." + clientType.Name)
            End If
            Return Nothing
        End Function
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property EmissionCategorySummaries() As Global.System.Data.Services.Client.DataServiceQuery(Of EmissionCategorySummary)
            Get
                ' The query is created on first read and cached in the backing field, so repeated
                ' reads return the same instance; CreateQuery sends no request, which happens only
                ' when the query is enumerated or executed.
                If (Me._EmissionCategorySummaries Is Nothing) Then
                    ' The string must match the entity set name published by the service, since it
                    ' becomes the URI segment after the service root.
                    Me._EmissionCategorySummaries = MyBase.CreateQuery(Of EmissionCategorySummary)("EmissionCategorySummaries")
                End If
                Return Me._EmissionCategorySummaries
            End Get
        End Property
        ''' <summary>
        ''' Stays Nothing until the property is first read.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _EmissionCategorySummaries As Global.System.Data.Services.Client.DataServiceQuery(Of EmissionCategorySummary)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property EmissionCategories() As Global.System.Data.Services.Client.DataServiceQuery(Of EmissionCategory)
            Get
                ' Same lazy pattern as EmissionCategorySummaries: built once, then reused for the
                ' life of the context.
                If (Me._EmissionCategories Is Nothing) Then
                    Me._EmissionCategories = MyBase.CreateQuery(Of EmissionCategory)("EmissionCategories")
                End If
                Return Me._EmissionCategories
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _EmissionCategories As Global.System.Data.Services.Client.DataServiceQuery(Of EmissionCategory)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property FacilitySectors() As Global.System.Data.Services.Client.DataServiceQuery(Of FacilitySector)
            Get
                If (Me._FacilitySectors Is Nothing) Then
                    ' Composing a LINQ filter on this cached query returns a new query and leaves
                    ' the cached one unchanged.
                    Me._FacilitySectors = MyBase.CreateQuery(Of FacilitySector)("FacilitySectors")
                End If
                Return Me._FacilitySectors
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _FacilitySectors As Global.System.Data.Services.Client.DataServiceQuery(Of FacilitySector)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Facilities() As Global.System.Data.Services.Client.DataServiceQuery(Of Facility)
            Get
                If (Me._Facilities Is Nothing) Then
                    ' "Facilities" is the set name used both here and by AddToFacilities, so the
                    ' two strings must stay identical.
                    Me._Facilities = MyBase.CreateQuery(Of Facility)("Facilities")
                End If
                Return Me._Facilities
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Facilities As Global.System.Data.Services.Client.DataServiceQuery(Of Facility)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property IndustryClassifications() As Global.System.Data.Services.Client.DataServiceQuery(Of IndustryClassification)
            Get
                If (Me._IndustryClassifications Is Nothing) Then
                    ' Created on the first read only; later reads skip CreateQuery entirely.
                    Me._IndustryClassifications = MyBase.CreateQuery(Of IndustryClassification)("IndustryClassifications")
                End If
                Return Me._IndustryClassifications
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _IndustryClassifications As Global.System.Data.Services.Client.DataServiceQuery(Of IndustryClassification)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property OilSandsAnnualSummaries() As Global.System.Data.Services.Client.DataServiceQuery(Of OilSandsAnnualSummary)
            Get
                If (Me._OilSandsAnnualSummaries Is Nothing) Then
                    ' Enumerating the cached query more than once sends a fresh request each time,
                    ' so results are not cached here.
                    Me._OilSandsAnnualSummaries = MyBase.CreateQuery(Of OilSandsAnnualSummary)("OilSandsAnnualSummaries")
                End If
                Return Me._OilSandsAnnualSummaries
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _OilSandsAnnualSummaries As Global.System.Data.Services.Client.DataServiceQuery(Of OilSandsAnnualSummary)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property PollutantSummaries() As Global.System.Data.Services.Client.DataServiceQuery(Of PollutantSummary)
            Get
                If (Me._PollutantSummaries Is Nothing) Then
                    ' The set name string has to match the service exactly, or the request fails
                    ' when the query runs, not here.
                    Me._PollutantSummaries = MyBase.CreateQuery(Of PollutantSummary)("PollutantSummaries")
                End If
                Return Me._PollutantSummaries
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _PollutantSummaries As Global.System.Data.Services.Client.DataServiceQuery(Of PollutantSummary)
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public ReadOnly Property Pollutants() As Global.System.Data.Services.Client.DataServiceQuery(Of Pollutant)
            Get
                If (Me._Pollutants Is Nothing) Then
                    Me._Pollutants = MyBase.CreateQuery(Of Pollutant)("Pollutants")
                End If
                Return Me._Pollutants
            End Get
        End Property
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private _Pollutants As Global.System.Data.Services.Client.DataServiceQuery(Of Pollutant)
        ''' <summary>
        ''' Computed once when the class is first used. Cutting the namespace at its last "SpecGas"
        ''' leaves the enclosing root with its trailing dot, for example "Root.SpecGas" gives
        ''' "Root.", so ROOTNAMESPACE + "SpecGas" rebuilds this namespace for both resolvers.
        ''' </summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Private Shared ROOTNAMESPACE As String = GetType(SpecGasEntities).Namespace.Remove(GetType(SpecGasEntities).Namespace.LastIndexOf("SpecGas"))

        '''<summary>
        '''Add a new EmissionCategorySummary object to the EmissionCategorySummaries collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToEmissionCategorySummaries(ByVal emissionCategorySummary As EmissionCategorySummary)
            ' AddObject only starts tracking the entity in the Added state under this set name;
            ' nothing reaches the service until SaveChanges, and the context throws if the same
            ' instance is already tracked.
            MyBase.AddObject("EmissionCategorySummaries", emissionCategorySummary)
        End Sub

        '''<summary>
        '''Add a new EmissionCategory object to the EmissionCategories collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToEmissionCategories(ByVal emissionCategory As EmissionCategory)
            ' Same queueing as the other AddTo methods; on SaveChanges the entity is posted to
            ' EmissionCategories with its type name produced by ResolveNameFromType.
            MyBase.AddObject("EmissionCategories", emissionCategory)
        End Sub

        '''<summary>
        '''Add a new FacilitySector object to the FacilitySectors collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToFacilitySectors(ByVal facilitySector As FacilitySector)
            MyBase.AddObject("FacilitySectors", facilitySector)
        End Sub

        '''<summary>
        '''Add a new Facility object to the Facilities collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToFacilities(ByVal facility As Facility)
            ' The set name here must equal the one used by the Facilities query property.
            MyBase.AddObject("Facilities", facility)
        End Sub

        '''<summary>
        '''Add a new IndustryClassification object to the IndustryClassifications collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToIndustryClassifications(ByVal industryClassification As IndustryClassification)
            MyBase.AddObject("IndustryClassifications", industryClassification)
        End Sub

        '''<summary>
        '''Add a new OilSandsAnnualSummary object to the OilSandsAnnualSummaries collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToOilSandsAnnualSummaries(ByVal oilSandsAnnualSummary As OilSandsAnnualSummary)
            ' Queued until SaveChanges; a failed save leaves the entity tracked in the context.
            MyBase.AddObject("OilSandsAnnualSummaries", oilSandsAnnualSummary)
        End Sub

        '''<summary>
        '''Add a new PollutantSummary object to the PollutantSummaries collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToPollutantSummaries(ByVal pollutantSummary As PollutantSummary)
            MyBase.AddObject("PollutantSummaries", pollutantSummary)
        End Sub

        '''<summary>
        '''Add a new Pollutant object to the Pollutants collection
        '''</summary>
        <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")>
        Public Sub AddToPollutants(ByVal pollutant As Pollutant)
            ' Queued Pollutant inserts are sent by the next SaveChanges along with any other
            ' pending changes in this context.
            MyBase.AddObject("Pollutants", pollutant)
        End Sub
    End Class

End Namespace
