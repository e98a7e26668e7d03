Imports System.CodeDom.Compiler
Imports System.Data.Services.Common

Namespace Enforcements
    ''' <summary>
    ''' Identity is Key, not EnforcementID. Two objects with the same EnforcementID but different
    ''' Keys are separate entries to the context.
    ''' </summary>
    <DataServiceKeyAttribute("Key")> _
    Public Class Enforcement
#Region "Factory Method"

        ''' <summary>
        ''' Create a new Enforcement object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="location">Initial value of Location.</param>
        ''' <param name="accountableParty">Initial value of AccountableParty.</param>
        ''' <param name="legislation">Initial value of Legislation.</param>
        ''' <param name="enforcementID">Initial value of EnforcementID.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateEnforcement(ByVal key As Integer, ByVal location As String, ByVal accountableParty As String, ByVal legislation As String, ByVal enforcementID As Integer) As Enforcement
            Dim enforcement As New Enforcement()
            enforcement.Key = key
            enforcement.Location = location
            enforcement.AccountableParty = accountableParty
            enforcement.Legislation = legislation
            enforcement.EnforcementID = enforcementID
            Return enforcement
        End Function

#End Region
#Region "Primitive Properties"

        ''' <summary>
        ''' There are no comments for Property Key in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Key() As Integer
            Get
                Return Me._Key
            End Get
            Set(ByVal value As Integer)
                Me._Key = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Key As Integer

        ''' <summary>
        ''' There are no comments for Property DecisionDate in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DecisionDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._DecisionDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                Me._DecisionDate = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DecisionDate As Global.System.Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for Property StatusDate in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StatusDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._StatusDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                Me._StatusDate = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StatusDate As Global.System.Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for Property PaidDate in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PaidDate() As Global.System.Nullable(Of Date)
            Get
                Return Me._PaidDate
            End Get
            Set(ByVal value As Global.System.Nullable(Of Date))
                Me._PaidDate = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PaidDate As Global.System.Nullable(Of Date)

        ''' <summary>
        ''' There are no comments for Property MunicipalityName in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MunicipalityName() As String
            Get
                Return Me._MunicipalityName
            End Get
            Set(ByVal value As String)
                Me._MunicipalityName = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MunicipalityName As String

        ''' <summary>
        ''' There are no comments for Property MunicipalityCode in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property MunicipalityCode() As String
            Get
                Return Me._MunicipalityCode
            End Get
            Set(ByVal value As String)
                Me._MunicipalityCode = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _MunicipalityCode As String

        ''' <summary>
        ''' There are no comments for Property SurroundingMunicipalityCode in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property SurroundingMunicipalityCode() As String
            Get
                Return Me._SurroundingMunicipalityCode
            End Get
            Set(ByVal value As String)
                Me._SurroundingMunicipalityCode = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _SurroundingMunicipalityCode As String

        ''' <summary>
        ''' There are no comments for Property Location in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Location() As String
            Get
                Return Me._Location
            End Get
            Set(ByVal value As String)
                Me._Location = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Location As String

        ''' <summary>
        ''' There are no comments for Property AccountableParty in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property AccountableParty() As String
            Get
                Return Me._AccountableParty
            End Get
            Set(ByVal value As String)
                Me._AccountableParty = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _AccountableParty As String

        ''' <summary>
        ''' There are no comments for Property Legislation in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Legislation() As String
            Get
                Return Me._Legislation
            End Get
            Set(ByVal value As String)
                Me._Legislation = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Legislation As String

        ''' <summary>
        ''' There are no comments for Property StakeholderName in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property StakeholderName() As String
            Get
                Return Me._StakeholderName
            End Get
            Set(ByVal value As String)
                Me._StakeholderName = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _StakeholderName As String

        ''' <summary>
        ''' There are no comments for Property IncidentStreetAddress in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property IncidentStreetAddress() As String
            Get
                Return Me._IncidentStreetAddress
            End Get
            Set(ByVal value As String)
                Me._IncidentStreetAddress = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _IncidentStreetAddress As String

        ''' <summary>
        ''' There are no comments for Property Summary in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Summary() As String
            Get
                Return Me._Summary
            End Get
            Set(ByVal value As String)
                Me._Summary = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Summary As String

        ''' <summary>
        ''' There are no comments for Property DocumentNumber in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property DocumentNumber() As String
            Get
                Return Me._DocumentNumber
            End Get
            Set(ByVal value As String)
                Me._DocumentNumber = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _DocumentNumber As String

        ''' <summary>
        ''' There are no comments for Property EnforcementID in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EnforcementID() As Integer
            Get
                Return Me._EnforcementID
            End Get
            Set(ByVal value As Integer)
                Me._EnforcementID = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EnforcementID As Integer

        ''' <summary>
        ''' There are no comments for Property EnforcementDetailID in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property EnforcementDetailID() As Global.System.Nullable(Of Integer)
            Get
                Return Me._EnforcementDetailID
            End Get
            Set(ByVal value As Global.System.Nullable(Of Integer))
                Me._EnforcementDetailID = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _EnforcementDetailID As Global.System.Nullable(Of Integer)

        ''' <summary>
        ''' There are no comments for Property PenaltyAmount in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property PenaltyAmount() As Global.System.Nullable(Of Decimal)
            Get
                Return Me._PenaltyAmount
            End Get
            Set(ByVal value As Global.System.Nullable(Of Decimal))
                Me._PenaltyAmount = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _PenaltyAmount As Global.System.Nullable(Of Decimal)

#End Region
#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for Classification in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Classification() As Classification
            Get
                Return Me._Classification
            End Get
            Set(ByVal value As Classification)
                Me._Classification = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Classification As Classification

#End Region
    End Class
End Namespace
