Imports System.CodeDom.Compiler
Imports System.Collections.ObjectModel
Imports System.Data.Services.Common

Namespace Enforcements
    ''' <summary>
    ''' Identity is Key. TypeCode, Status and Group are plain data and may repeat across entries.
    ''' </summary>
    <DataServiceKeyAttribute("Key")> _
    Public Class Classification
#Region "Factory Method"

        ''' <summary>
        ''' Create a new Classification object.
        ''' </summary>
        ''' <param name="key">Initial value of Key.</param>
        ''' <param name="typeCode">Initial value of TypeCode.</param>
        ''' <param name="status">Initial value of Status.</param>
        ''' <param name="group">Initial value of Group.</param>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Shared Function CreateClassification(ByVal key As Integer, ByVal typeCode As String, ByVal status As String, ByVal group As String) As Classification
            Dim classification As New Classification()
            classification.Key = key
            classification.TypeCode = typeCode
            classification.Status = status
            classification.Group = group
            Return classification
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
        ''' There are no comments for Property TypeCode in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property TypeCode() As String
            Get
                Return Me._TypeCode
            End Get
            Set(ByVal value As String)
                Me._TypeCode = Value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _TypeCode As String

        ''' <summary>
        ''' There are no comments for Property Type in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Type() As String
            Get
                Return Me._Type
            End Get
            Set(ByVal value As String)
                Me._Type = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Type As String

        ''' <summary>
        ''' There are no comments for Property Status in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Status() As String
            Get
                Return Me._Status
            End Get
            Set(ByVal value As String)
                Me._Status = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Status As String

        ''' <summary>
        ''' There are no comments for Property Group in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Group() As String
            Get
                Return Me._Group
            End Get
            Set(ByVal value As String)
                Me._Group = value
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Group As String

#End Region
#Region "Navigation Properties"

        ''' <summary>
        ''' There are no comments for Enforcements in the schema.
        ''' </summary>
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Public Property Enforcements() As Collection(Of Enforcement)
            Get
                Return Me._Enforcements
            End Get
            Set(ByVal value As Collection(Of Enforcement))
                ' Nothing is ignored, so Enforcements is never Nothing and needs no null check.
                If (Not (value) Is Nothing) Then
                    Me._Enforcements = value
                End If
            End Set
        End Property
        <GeneratedCodeAttribute("System.Data.Services.Design", "1.0.0")> _
        Private _Enforcements As New Collection(Of Enforcement)

#End Region
    End Class
End Namespace
