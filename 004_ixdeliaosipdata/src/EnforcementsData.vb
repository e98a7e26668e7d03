''' <summary>
''' Reads enforcement records from an OData service whose address comes from the
''' enforcementsDataService app setting. Each method builds its request URI by hand on that base
''' address, runs it through a freshly made context, loads the whole response into a list and sorts
''' it in memory. Both list queries share one filter that keeps records whose MunicipalityCode or
''' SurroundingMunicipalityCode is one of the same nine codes.
''' </summary>
Public Class EnforcementsData
    Inherits OSIPData

    Private Function GetContext() As Enforcements.EnforcementsEntities
        ' A new context is made on every call. If the app setting is missing, AppSettings gives
        ' Nothing and the Uri constructor throws.
        Return New Enforcements.EnforcementsEntities(New Uri(Configuration.ConfigurationManager.AppSettings("enforcementsDataService")))
    End Function

    Public Function GetEnforcements(companyName As String) As IEnumerable(Of Enforcements.Enforcement)
        ' The match is ordinal and case-sensitive, and everything from the first "Ltd" onward is
        ' dropped. So "Acme Ltd." becomes "Acme " with its trailing space, while "acme ltd" is
        ' left whole. companyName must not be Nothing.
        If companyName.IndexOf("Ltd", StringComparison.Ordinal) > -1 Then
            companyName = companyName.Substring(0, companyName.IndexOf("Ltd", StringComparison.Ordinal))
        End If

        Dim builder = New UriBuilder(GetContext().BaseUri)
        builder.Path += "/Enforcements"

        ' Doubling single quotes keeps the name inside the OData string literal before
        ' percent-encoding. The municipality list must be kept in step with the one in
        ' GetAllEnforcements.
        Dim query = "$filter=substringof('" & Uri.EscapeDataString(companyName.Replace("'", "''")) & "', AccountableParty) eq true and " &
                    "(MunicipalityCode eq 'EDMNT' or MunicipalityCode eq 'COLKL' or MunicipalityCode eq 'MDOPR' or MunicipalityCode eq 'MD135' or " &
                    "MunicipalityCode eq 'MUNWB' or MunicipalityCode eq 'MD131' or MunicipalityCode eq 'COSTR' or MunicipalityCode eq 'MD090' or MunicipalityCode eq 'MD087' or " &
                    "SurroundingMunicipalityCode eq 'EDMNT' or SurroundingMunicipalityCode eq 'COLKL' or SurroundingMunicipalityCode eq 'MDOPR' or SurroundingMunicipalityCode eq 'MD135' or " &
                    "SurroundingMunicipalityCode eq 'MUNWB' or SurroundingMunicipalityCode eq 'MD131' or SurroundingMunicipalityCode eq 'COSTR' or SurroundingMunicipalityCode eq 'MD090' or SurroundingMunicipalityCode eq 'MD087')"
        builder.Query = query

        ' ToList runs the request once, and the ordering below works on this local list.
        ' Enumerating the result again re-sorts it but does not call the service again.
        Dim lst = GetContext().Execute(Of Enforcements.Enforcement)(builder.Uri).ToList

        Return From item In lst
               Order By item.StatusDate Descending
    End Function

    Public Function GetAllEnforcements() As IEnumerable(Of Enforcements.Enforcement)
        Dim builder = New UriBuilder(GetContext().BaseUri)
        builder.Path += "/Enforcements"

        Dim query = "$filter=" &
                    "(MunicipalityCode eq 'EDMNT' or MunicipalityCode eq 'COLKL' or MunicipalityCode eq 'MDOPR' or MunicipalityCode eq 'MD135' or " &
                    "MunicipalityCode eq 'MUNWB' or MunicipalityCode eq 'MD131' or MunicipalityCode eq 'COSTR' or MunicipalityCode eq 'MD090' or MunicipalityCode eq 'MD087' or " &
                    "SurroundingMunicipalityCode eq 'EDMNT' or SurroundingMunicipalityCode eq 'COLKL' or SurroundingMunicipalityCode eq 'MDOPR' or SurroundingMunicipalityCode eq 'MD135' or " &
                    "SurroundingMunicipalityCode eq 'MUNWB' or SurroundingMunicipalityCode eq 'MD131' or SurroundingMunicipalityCode eq 'COSTR' or SurroundingMunicipalityCode eq 'MD090' or SurroundingMunicipalityCode eq 'MD087')"
        builder.Query = query

        Dim lst = GetContext().Execute(Of Enforcements.Enforcement)(builder.Uri).ToList

        Return From item In lst
               Order By item.AccountableParty
    End Function

    Public Function GetClassification(ByVal enforcementKey As Integer) As Enforcements.Classification
        Dim builder = New UriBuilder(GetContext().BaseUri)
        ' The integer key is concatenated into the path, so key 42 gives
        ' Enforcements(42)/Classification. Clearing Query drops any query string carried over from
        ' the base address.
        builder.Path += "/Enforcements(" & enforcementKey & ")/Classification"
        builder.Query = ""

        ' An enforcement without a classification comes back as an empty list, which gives Nothing.
        Return GetContext().Execute(Of Enforcements.Classification)(builder.Uri).ToList().FirstOrDefault()
    End Function
End Class
