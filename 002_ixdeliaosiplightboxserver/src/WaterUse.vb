''' <summary>
''' Water-use figures. Most values are paired with an Integer year field that is set separately, and
''' this class never checks one against the other.
''' </summary>
Public Class WaterUse
    ''' <summary>
    ''' The Double fields start at 0.0, not NaN, so a figure that was never set reads as 0 through
    ''' every getter, with or without the NaN mapping below.
    ''' </summary>
    Private _averageMineFreshWaterPerBarrelCrude As Double
    ''' <summary>
    ''' Each Integer year field starts at 0 and changes only through its own property. Setting a
    ''' figure leaves its year untouched.
    ''' </summary>
    Private _averageMineFreshWaterPerBarrelCrudeYear As Integer

    ''' <summary>
    ''' Backs the AverageInSituFreshWaterPerBarrelBitumen property, even though its name lacks
    ''' "Fresh".
    ''' </summary>
    Private _averageInSituWaterPerBarrelBitumen As Double
    ''' <summary>
    ''' This year field also lacks "Fresh" in its name. It backs
    ''' AverageInSituFreshWaterPerBarrelBitumenYear.
    ''' </summary>
    Private _averageInSituWaterPerBarrelBitumenYear As Integer
    ''' <summary>
    ''' Brackish in-situ per-barrel figures are kept apart from the fresh ones, and nothing in this
    ''' class sums or compares the two.
    ''' </summary>
    Private _averageInSituBrackishWaterPerBarrelBitumen As Double
    Private _averageInSituBrackishWaterPerBarrelBitumenYear As Integer

    Private _averageUpgraderFreshWaterPerBarrelCrude As Double
    Private _averageUpgraderFreshWaterPerBarrelCrudeYear As Integer

    'Integrated in-situ water use
    Private _averageIntegratedInSituFreshWaterPerBarrelCrude As Double
    Private _averageIntegratedInSituBrackishWaterPerBarrelCrude As Double
    Private _averageIntegratedInSituBrackishWaterPerBarrelCrudeYear As Integer

    ''' <summary>
    ''' WaterUseFresh and WaterUseBrackish are stored separately, and this class computes no
    ''' combined figure from them.
    ''' </summary>
    Private _waterUseFresh As Double
    Private _waterUseFreshYear As Integer
    Private _waterUseBrackish As Double
    Private _waterUseBrackishYear As Integer

    ''' <summary>
    ''' The mine, in-situ and upgrader totals are stored as given. They are not derived from the
    ''' per-barrel averages or from the fresh and brackish figures.
    ''' </summary>
    Private _totalMineWaterUse As Double
    Private _totalMineWaterUseYear As Integer

    Private _totalInSituWaterUse As Double
    Private _totalInSituWaterUseYear As Integer

    Private _totalUpgraderWaterUse As Double
    Private _totalUpgraderWaterUseYear As Integer
    ''' <summary>
    ''' The per-barrel average getters return the stored value as is, so a NaN set here reaches the
    ''' caller. Only the total and fresh/brackish use getters below map NaN to zero.
    ''' </summary>
    Public Property AverageMineFreshWaterPerBarrelCrude() As Double
        Get
            ' Infinities and negative values are returned exactly as they were set.
            Return _averageMineFreshWaterPerBarrelCrude
        End Get
        Set(ByVal value As Double)
            _averageMineFreshWaterPerBarrelCrude = value
        End Set
    End Property
    ''' <summary>
    ''' Year properties accept any Integer, including 0 or negative values, with no range check.
    ''' </summary>
    Public Property AverageMineFreshWaterPerBarrelCrudeYear() As Integer
        Get
            Return _averageMineFreshWaterPerBarrelCrudeYear
        End Get
        Set(ByVal value As Integer)
            _averageMineFreshWaterPerBarrelCrudeYear = value
        End Set
    End Property

    ''' <summary>
    ''' Like the mine average, this getter passes NaN through unchanged.
    ''' </summary>
    Public Property AverageUpgraderFreshWaterPerBarrelCrude() As Double
        Get
            Return _averageUpgraderFreshWaterPerBarrelCrude
        End Get
        Set(ByVal value As Double)
            _averageUpgraderFreshWaterPerBarrelCrude = value
        End Set
    End Property
    Public Property AverageUpgraderFreshWaterPerBarrelCrudeYear() As Integer
        Get
            Return _averageUpgraderFreshWaterPerBarrelCrudeYear
        End Get
        Set(ByVal value As Integer)
            _averageUpgraderFreshWaterPerBarrelCrudeYear = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes _averageInSituWaterPerBarrelBitumen.
    ''' </summary>
    Public Property AverageInSituFreshWaterPerBarrelBitumen() As Double
        Get
            ' The getter and setter both use the field without "Fresh" in its name. A rename must
            ' keep both pointed at the same field.
            Return _averageInSituWaterPerBarrelBitumen
        End Get
        Set(ByVal value As Double)
            _averageInSituWaterPerBarrelBitumen = value
        End Set
    End Property
    Public Property AverageInSituFreshWaterPerBarrelBitumenYear() As Integer
        Get
            Return _averageInSituWaterPerBarrelBitumenYear
        End Get
        Set(ByVal value As Integer)
            _averageInSituWaterPerBarrelBitumenYear = value
        End Set
    End Property
    Public Property AverageInSituBrackishWaterPerBarrelBitumen() As Double
        Get
            Return _averageInSituBrackishWaterPerBarrelBitumen
        End Get
        Set(ByVal value As Double)
            _averageInSituBrackishWaterPerBarrelBitumen = value
        End Set
    End Property
    Public Property AverageInSituBrackishWaterPerBarrelBitumenYear() As Integer
        Get
            Return _averageInSituBrackishWaterPerBarrelBitumenYear
        End Get
        Set(ByVal value As Integer)
            _averageInSituBrackishWaterPerBarrelBitumenYear = value
        End Set
    End Property
    ''' <summary>
    ''' This property has no Year companion. Only the brackish integrated average below has one.
    ''' </summary>
    Public Property AverageIntegratedInSituFreshWaterPerBarrelCrude() As Double
        Get
            Return _averageIntegratedInSituFreshWaterPerBarrelCrude
        End Get
        Set(ByVal value As Double)
            _averageIntegratedInSituFreshWaterPerBarrelCrude = value
        End Set
    End Property
    Public Property AverageIntegratedInSituBrackishWaterPerBarrelCrude() As Double
        Get
            Return _averageIntegratedInSituBrackishWaterPerBarrelCrude
        End Get
        Set(ByVal value As Double)
            _averageIntegratedInSituBrackishWaterPerBarrelCrude = value
        End Set
    End Property
    Public Property AverageIntegratedInSituBrackishWaterPerBarrelCrudeYear() As Integer
        Get
            Return _averageIntegratedInSituBrackishWaterPerBarrelCrudeYear
        End Get
        Set(ByVal value As Integer)
            _averageIntegratedInSituBrackishWaterPerBarrelCrudeYear = value
        End Set
    End Property
    ''' <summary>
    ''' NaN is reported as 0. A caller cannot use this property to tell an unset NaN source value
    ''' from a real zero.
    ''' </summary>
    Public Property WaterUseFresh() As Double
        Get
            ' Double.IsNaN is needed because NaN never equals itself, so a test such as
            ' _waterUseFresh = Double.NaN would always be False.
            If Double.IsNaN(_waterUseFresh) Then
                ' The Integer literal 0 widens to Double 0.0. For example, after WaterUseFresh =
                ' Double.NaN the getter returns 0.0, and after WaterUseFresh = 3.5 it returns 3.5.
                Return 0
            Else
                Return _waterUseFresh
            End If
        End Get
        Set(ByVal value As Double)
            ' The setter keeps NaN as is, so the field still holds NaN and the getter maps it to 0
            ' on every read.
            _waterUseFresh = value
        End Set
    End Property
    Public Property WaterUseFreshYear() As Integer
        Get
            Return _waterUseFreshYear
        End Get
        Set(ByVal value As Integer)
            _waterUseFreshYear = value
        End Set
    End Property

    ''' <summary>
    ''' Same NaN-to-zero rule as WaterUseFresh.
    ''' </summary>
    Public Property WaterUseBrackish() As Double
        Get
            ' Only NaN is replaced. Positive or negative infinity and negative values fail IsNaN
            ' and are returned unchanged.
            If Double.IsNaN(_waterUseBrackish) Then
                Return 0
            Else
                Return _waterUseBrackish
            End If
        End Get
        Set(ByVal value As Double)
            ' There is no range check, so any Double, including NaN, is accepted.
            _waterUseBrackish = value
        End Set
    End Property
    Public Property WaterUseBrackishYear() As Integer
        Get
            Return _waterUseBrackishYear
        End Get
        Set(ByVal value As Integer)
            _waterUseBrackishYear = value
        End Set
    End Property

    ''' <summary>
    ''' Same NaN-to-zero rule as WaterUseFresh. The matching year field is not adjusted.
    ''' </summary>
    Public Property TotalMineWaterUse() As Double
        Get
            ' For example, setting TotalMineWaterUse to NaN makes this getter read 0, while
            ' TotalMineWaterUseYear keeps whatever was set, or 0 by default.
            If Double.IsNaN(_totalMineWaterUse) Then
                Return 0
            Else
                Return _totalMineWaterUse
            End If
        End Get
        Set(ByVal value As Double)
            _totalMineWaterUse = value
        End Set
    End Property
    Public Property TotalMineWaterUseYear() As Integer
        Get
            Return _totalMineWaterUseYear
        End Get
        Set(ByVal value As Integer)
            _totalMineWaterUseYear = value
        End Set
    End Property
    ''' <summary>
    ''' Same NaN-to-zero rule as WaterUseFresh.
    ''' </summary>
    Public Property TotalInSituWaterUse() As Double
        Get
            ' Each NaN-mapped property carries its own copy of this check. A new figure that needs
            ' the same rule needs its own If.
            If Double.IsNaN(_totalInSituWaterUse) Then
                Return 0
            Else
                Return _totalInSituWaterUse
            End If
        End Get
        Set(ByVal value As Double)
            _totalInSituWaterUse = value
        End Set
    End Property
    Public Property TotalInSituWaterUseYear() As Integer
        Get
            Return _totalInSituWaterUseYear
        End Get
        Set(ByVal value As Integer)
            _totalInSituWaterUseYear = value
        End Set
    End Property

    ''' <summary>
    ''' Same NaN-to-zero rule as WaterUseFresh.
    ''' </summary>
    Public Property TotalUpgraderWaterUse() As Double
        Get
            If Double.IsNaN(_totalUpgraderWaterUse) Then
                Return 0
            Else
                Return _totalUpgraderWaterUse
            End If
        End Get
        Set(ByVal value As Double)
            _totalUpgraderWaterUse = value
        End Set
    End Property
    Public Property TotalUpgraderWaterUseYear() As Integer
        Get
            Return _totalUpgraderWaterUseYear
        End Get
        Set(ByVal value As Integer)
            _totalUpgraderWaterUseYear = value
        End Set
    End Property
End Class
