' Holds document links grouped by category. ApprovalLinks keeps one list of DataLink entries per
' category, and each DataLink pairs a number string with the address of its document.
Imports Microsoft.VisualBasic
Imports System.Collections.Generic
Imports System.Web

''' <summary>
''' Every list is created with the object, so callers can Add to any category without checking for
''' Nothing.
''' </summary>
Public Class ApprovalLinks
    Public WaterActApprovalLinks As List(Of DataLink) = New List(Of DataLink)
    Public WaterActLicenseLinks As List(Of DataLink) = New List(Of DataLink)
    Public EPEAApprovalLink As List(Of DataLink) = New List(Of DataLink)
    Public AERLinks As List(Of DataLink) = New List(Of DataLink)
    Public FEANLinks As List(Of DataLink) = New List(Of DataLink)
    Public CompleteEIALinks As List(Of DataLink) = New List(Of DataLink)
    Public InprogressEIALinks As List(Of DataLink) = New List(Of DataLink)

End Class

Public Class DataLink

    Private _fullNumber As String
    Private _documentLink As String

    Sub New()

    End Sub

    ''' <summary>
    ''' Both values are assigned through the properties, the same path callers use when setting them
    ''' later.
    ''' </summary>
    Sub New(ByVal value As String, ByVal link As String)
        Me.FullNumber = value
        Me.DocumentLink = link
    End Sub

    Public Property FullNumber() As String
        Get
            Return _fullNumber
        End Get
        Set(ByVal value As String)
            _fullNumber = value
        End Set
    End Property

    Public Property DocumentLink() As String
        Get
            Return _documentLink
        End Get
        Set(ByVal value As String)
            _documentLink = value
        End Set
    End Property

End Class
