' Defines a client-side data service entity for an enforcement record, published in the
' "Enforcements" entity set and keyed by Key. In the Atom feed, DecisionDate maps to the entry's
' published date, AccountableParty to its title and Summary to its summary, and each value is also
' kept in the content properties. Every property setter stores its value in a private backing
' field and then calls OnPropertyChanged with the property's name. Through that call,
' PropertyChanged tells bound views or change trackers which property changed. CreateEnforcement
' is the factory for the fields the schema treats as required.
Imports System
Imports System.ComponentModel
Imports System.Data.Services.Common
Imports System.Xml.Serialization

Namespace Enforcements
    '''<summary>
    '''There are no comments for Enforcement in the schema.
    '''</summary>
    <Global.System.Data.Services.Common.EntitySetAttribute("Enforcements"),
     Global.System.Data.Services.Common.DataServiceKeyAttribute("Key"),
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("DecisionDate", Global.System.Data.Services.Common.SyndicationItemProperty.Published, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True),
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("AccountableParty", Global.System.Data.Services.Common.SyndicationItemProperty.Title, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True),
     Global.System.Data.Services.Common.EntityPropertyMappingAttribute("Summary", Global.System.Data.Services.Common.SyndicationItemProperty.Summary, Global.System.Data.Services.Common.SyndicationTextContentKind.Plaintext, True)> _
    Public Class Enforcement
        Implements Global.System.ComponentModel.INotifyPropertyChanged

        '''<summary>
        '''Create a new Enforcement object.
        '''</summary>
        '''<param name="key">Initial value of the Key property.</param>
        '''<param name="location">Initial value of the Location property.</param>
        '''<param name="accountableParty">Initial value of the AccountableParty property.</param>
        '''<param name="legislation">Initial value of the Legislation property.</param>
        '''<param name="enforcementID">Initial value of the EnforcementID property.</param>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateEnforcement(ByVal key As Integer, ByVal location As String, ByVal accountableParty As String, ByVal legislation As String, ByVal enforcementID As Integer) As Enforcement
            ' Only Key, Location, AccountableParty, Legislation and EnforcementID are set here;
            ' every other string and Nullable property stays Nothing. Each assignment goes through
            ' its setter, but no handler can be attached to a brand-new object, so
            ' OnPropertyChanged skips every raise.
            Dim newEnforcement As New Enforcement()
            newEnforcement.Key = key
            newEnforcement.Location = location
            newEnforcement.AccountableParty = accountableParty
            newEnforcement.Legislation = legislation
            newEnforcement.EnforcementID = enforcementID
            ' The object comes back unattached; nothing here adds it to a data service context or
            ' checks the string arguments for Nothing.
            Return newEnforcement
        End Function

        '''<summary>
        '''There are no comments for Property Key in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Key() As Integer
            Get
                ' Key is the entity key named in DataServiceKeyAttribute, so it identifies this
                ' record within the Enforcements set.
                Return Me._Key
            End Get
            Set(ByVal value As Integer)
                ' The setter never compares the old and new values, so assigning 5 twice raises
                ' PropertyChanged twice.
                Me._Key = value
                ' The name is a plain string literal, so renaming the property without updating
                ' this text would report a name that no longer exists to every listener.
                Me.OnPropertyChanged("Key")
            End Set
        End Property
        ''' <summary>
        ''' An Enforcement built with New instead of CreateEnforcement keeps the Integer default of
        ''' 0 here.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Key As Integer

        '''<summary>
        '''There are no comments for Property DecisionDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DecisionDate() As Global.System.Nullable(Of Date)
            Get
                ' DecisionDate feeds the Atom published element; when HasValue is False, no
                ' decision date is recorded.
                Return Me._DecisionDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                ' Nothing is accepted and stored as is; there is no range or ordering check
                ' against StatusDate or PaidDate.
                Me._DecisionDate = value
                Me.OnPropertyChanged("DecisionDate")
            End Set
        End Property
        ''' <summary>
        ''' Starts with no value, so DecisionDate.HasValue is False until a date is assigned.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DecisionDate As Global.System.Nullable(Of Date)

        '''<summary>
        '''There are no comments for Property StatusDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StatusDate() As Global.System.Nullable(Of Date)
            Get
                ' StatusDate has no syndication mapping, so it travels only in the entry's content
                ' properties.
                Return Me._StatusDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                Me._StatusDate = value
                Me.OnPropertyChanged("StatusDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StatusDate As Global.System.Nullable(Of Date)

        '''<summary>
        '''There are no comments for Property PaidDate in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PaidDate() As Global.System.Nullable(Of Date)
            Get
                ' PaidDate is independent of PenaltyAmount; a paid date can be set while the
                ' amount is Nothing, and the reverse is also possible.
                Return Me._PaidDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                Me._PaidDate = value
                Me.OnPropertyChanged("PaidDate")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PaidDate As Global.System.Nullable(Of Date)

        '''<summary>
        '''There are no comments for Property MunicipalityName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MunicipalityName() As String
            Get
                ' Returns whatever string was last stored, including Nothing or an empty string.
                Return Me._MunicipalityName
            End Get
            Set(ByVal value As String)
                Me._MunicipalityName = value
                Me.OnPropertyChanged("MunicipalityName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MunicipalityName As String

        '''<summary>
        '''There are no comments for Property MunicipalityCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MunicipalityCode() As String
            Get
                ' The code is held as text, so no numeric parsing or validation happens in this
                ' class.
                Return Me._MunicipalityCode
            End Get
            Set(ByVal value As String)
                Me._MunicipalityCode = value
                Me.OnPropertyChanged("MunicipalityCode")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MunicipalityCode As String

        '''<summary>
        '''There are no comments for Property SurroundingMunicipalityCode in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property SurroundingMunicipalityCode() As String
            Get
                ' This is a separate string from MunicipalityCode; setting one never changes the
                ' other.
                Return Me._SurroundingMunicipalityCode
            End Get
            Set(ByVal value As String)
                Me._SurroundingMunicipalityCode = value
                Me.OnPropertyChanged("SurroundingMunicipalityCode")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _SurroundingMunicipalityCode As String

        '''<summary>
        '''There are no comments for Property Location in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Location() As String
            Get
                ' CreateEnforcement takes Location as a required argument, but this setter still
                ' accepts Nothing.
                Return Me._Location
            End Get
            Set(ByVal value As String)
                Me._Location = value
                Me.OnPropertyChanged("Location")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Location As String

        '''<summary>
        '''There are no comments for Property AccountableParty in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property AccountableParty() As String
            Get
                ' AccountableParty becomes the Atom entry title and also stays in the content,
                ' because keepInContent is True.
                Return Me._AccountableParty
            End Get
            Set(ByVal value As String)
                Me._AccountableParty = value
                Me.OnPropertyChanged("AccountableParty")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _AccountableParty As String

        '''<summary>
        '''There are no comments for Property Legislation in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Legislation() As String
            Get
                ' Legislation is stored as free text, with no lookup or validation.
                Return Me._Legislation
            End Get
            Set(ByVal value As String)
                Me._Legislation = value
                Me.OnPropertyChanged("Legislation")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Legislation As String

        '''<summary>
        '''There are no comments for Property StakeholderName in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StakeholderName() As String
            Get
                Return Me._StakeholderName
            End Get
            Set(ByVal value As String)
                Me._StakeholderName = value
                Me.OnPropertyChanged("StakeholderName")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StakeholderName As String

        '''<summary>
        '''There are no comments for Property IncidentStreetAddress in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IncidentStreetAddress() As String
            Get
                Return Me._IncidentStreetAddress
            End Get
            Set(ByVal value As String)
                Me._IncidentStreetAddress = value
                Me.OnPropertyChanged("IncidentStreetAddress")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IncidentStreetAddress As String

        '''<summary>
        '''There are no comments for Property Summary in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Summary() As String
            Get
                ' Summary is copied into the Atom summary element as plain text and also kept in
                ' the content properties.
                Return Me._Summary
            End Get
            Set(ByVal value As String)
                Me._Summary = value
                Me.OnPropertyChanged("Summary")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Summary As String

        '''<summary>
        '''There are no comments for Property DocumentNumber in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DocumentNumber() As String
            Get
                Return Me._DocumentNumber
            End Get
            Set(ByVal value As String)
                Me._DocumentNumber = value
                Me.OnPropertyChanged("DocumentNumber")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DocumentNumber As String

        '''<summary>
        '''There are no comments for Property EnforcementID in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EnforcementID() As Integer
            Get
                ' EnforcementID is a second Integer, separate from Key; only Key is declared as
                ' the entity key.
                Return Me._EnforcementID
            End Get
            Set(ByVal value As Integer)
                Me._EnforcementID = value
                Me.OnPropertyChanged("EnforcementID")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EnforcementID As Integer

        '''<summary>
        '''There are no comments for Property EnforcementDetailID in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EnforcementDetailID() As Global.System.Nullable(Of Integer)
            Get
                ' A Nullable Integer, so Nothing (no detail record) stays distinct from 0.
                Return Me._EnforcementDetailID
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                Me._EnforcementDetailID = value
                Me.OnPropertyChanged("EnforcementDetailID")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EnforcementDetailID As Global.System.Nullable(Of Integer)

        '''<summary>
        '''There are no comments for Property PenaltyAmount in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PenaltyAmount() As Global.System.Nullable(Of Decimal)
            Get
                ' Decimal stores a value such as 1500.25 exactly, and Nothing keeps "no penalty
                ' recorded" distinct from a penalty of 0.
                Return Me._PenaltyAmount
            End Get
            Set(ByVal value As Global.System.Nullable(Of Decimal))
                Me._PenaltyAmount = value
                Me.OnPropertyChanged("PenaltyAmount")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PenaltyAmount As Global.System.Nullable(Of Decimal)

        '''<summary>
        '''There are no comments for Property Classification in the schema.
        '''</summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Classification() As Classification
            Get
                ' Classification holds a reference to another object rather than a copy of its
                ' values.
                Return Me._Classification
            End Get
            Set(ByVal value As Classification)
                ' Only replacing the whole reference raises PropertyChanged here; changes made
                ' inside the referenced Classification do not.
                Me._Classification = value
                Me.OnPropertyChanged("Classification")
            End Set
        End Property
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Classification As Classification

        ''' <summary>
        ''' With no subscribers, raising this event does nothing, so setters work the same whether
        ''' or not anything is bound.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        ''' <summary>
        ''' Every setter routes through this Protected Overridable method, so a derived class can
        ''' override it to observe or change all notifications in one place.
        ''' </summary>
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Protected Overridable Sub OnPropertyChanged(ByVal [property] As String)
            ' PropertyChangedEvent is the delegate field Visual Basic declares implicitly for the
            ' PropertyChanged event; it is Nothing while no handler is subscribed, and then no
            ' PropertyChangedEventArgs is allocated.
            If (Not (Me.PropertyChangedEvent) Is Nothing) Then
                ' Handlers run synchronously on the thread that called the setter, in the order
                ' they subscribed, and receive this entity as the sender.
                RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs([property]))
            End If
        End Sub

    End Class

End Namespace
