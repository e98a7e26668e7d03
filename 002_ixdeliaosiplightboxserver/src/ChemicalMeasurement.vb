''' <summary>
''' Represents a chemical measurement to display in the Lightbox
''' </summary>
Public Class ChemicalMeasurement

    ''' <summary>
    ''' Holds the raw reading. When it is Nothing, MeasurementDisplay returns an empty string rather
    ''' than a number.
    ''' </summary>
    Private _meaurementValue As Nullable(Of Decimal)
    ''' <summary>
    ''' "Unknown" survives only through the parameterless constructor. The full constructor
    ''' overwrites it, even with Nothing.
    ''' </summary>
    Private _parameterName As String = "Unknown"
    Private _readingDate As DateTime
    ''' <summary>
    ''' Formatted by ObjectiveDisplay, using the same Units and Decimals as the measurement itself.
    ''' </summary>
    Private _objective As Nullable(Of Decimal)
    Private _units As String
    ''' <summary>
    ''' Number of decimal places used to round both display strings. When it is Nothing, values
    ''' print at the Decimal's own scale.
    ''' </summary>
    Private _decimals As Nullable(Of Integer)


    Public Property MeasurementValue() As Nullable(Of Decimal)
        Get
            Return _meaurementValue
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _meaurementValue = value
        End Set
    End Property

    Public Property ParameterName() As String
        Get
            Return _parameterName
        End Get
        Set(ByVal value As String)
            _parameterName = value
        End Set
    End Property

    Public Property ReadingDate() As DateTime
        Get
            Return _readingDate
        End Get
        Set(ByVal value As DateTime)
            _readingDate = value
        End Set
    End Property

    Public Property Objective() As Nullable(Of Decimal)
        Get
            Return _objective
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _objective = value
        End Set
    End Property

    Public Property Units() As String
        Get
            Return _units
        End Get
        Set(ByVal value As String)
            _units = value
        End Set
    End Property

    Public Property Decimals() As Nullable(Of Integer)
        Get
            Return _decimals
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _decimals = value
        End Set
    End Property


    ''' <summary>
    ''' Recomputed on every read, so later changes to the value, units or decimals show up at once.
    ''' </summary>
    Public ReadOnly Property MeasurementDisplay() As String
        Get
            Return GetMeasurementDisplay()
        End Get
    End Property

    Public ReadOnly Property ObjectiveDisplay() As String
        Get
            Return GetObjectiveDisplay()
        End Get
    End Property


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Assigns the backing fields directly. Any value, including Nothing for the strings, is stored
    ''' as given.
    ''' </summary>
    Public Sub New(ByVal parameterName As String, _
                   ByVal measurementValue As Nullable(Of Decimal), _
                   ByVal readingDate As DateTime, _
                   ByVal objective As Nullable(Of Decimal), _
                   ByVal units As String, _
                   ByVal decimals As Nullable(Of Integer))

        _parameterName = parameterName
        _meaurementValue = measurementValue
        _objective = objective
        _units = units
        _readingDate = readingDate
        _decimals = decimals

    End Sub

    ''' <summary>
    ''' Returns a string value for the Measurement Value
    ''' </summary>
    ''' <returns>String</returns>
    Private Function GetMeasurementDisplay() As String

        Dim displayVal As String = String.Empty
        Dim displayUnits As String = Units

        If Me.MeasurementValue.HasValue Then
            ' Exact, case-sensitive match on the literal "Not Applicable". The units are blanked,
            ' but the format still adds a trailing space, e.g. "5 ".
            If Units = "Not Applicable" Then
                displayUnits = String.Empty
            End If

            Dim roundedVal As Decimal = Me.MeasurementValue.Value
            If Me.Decimals.HasValue Then
                ' Math.Round on Decimal rounds midpoints to even, so 2.345 becomes 2.34 and 2.355
                ' becomes 2.36 with Decimals = 2. Decimals outside 0 to 28 throws
                ' ArgumentOutOfRangeException.
                roundedVal = Math.Round(Me.MeasurementValue.Value, Me.Decimals.Value)
            End If

            ' Decimal.ToString uses the current culture. Example: value 12.3456, Decimals 2 and
            ' Units "ug/m3" give "12.35 ug/m3".
            displayVal = String.Format("{0} {1}", roundedVal.ToString, displayUnits)

        End If

        Return displayVal

    End Function


    ''' <summary>
    ''' Returns a string value for the Objective Value
    ''' </summary>
    ''' <returns>String</returns>
    Private Function GetObjectiveDisplay() As String

        Dim displayVal As String = String.Empty
        Dim displayUnits As String = Units

        ' Same rules as GetMeasurementDisplay, applied to Objective: an empty objective gives an
        ' empty string.
        If Me.Objective.HasValue Then
            If Units = "Not Applicable" Then
                displayUnits = String.Empty
            End If

            Dim roundedVal As Decimal = Me.Objective.Value
            If Me.Decimals.HasValue Then
                roundedVal = Math.Round(Me.Objective.Value, Me.Decimals.Value)
            End If

            displayVal = String.Format("{0} {1}", roundedVal.ToString, displayUnits)

        End If

        Return displayVal


    End Function

End Class
