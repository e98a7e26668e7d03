''' <summary>
''' Lists aggregation choices: daily average, monthly average, or none.
''' </summary>
Public Enum AggregationType
	DailyAverage
    MonthlyAverage
    None
End Enum
