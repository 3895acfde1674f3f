Namespace ValviMex
Public NotInheritable Class gTypes

    Public Enum apparentOrMean
        Apparent = 0
        Mean = 1
    End Enum

    ''' <summary>
    ''' Numeric values are fixed; keep them unchanged wherever they are stored or cast.
    ''' </summary>
    Public Enum ePlanet
        All = 0
        Sun = 1
        Mercury = 2
        Venus = 3
        Earth = 4
        Mars = 5
        Jupiter = 6
        Saturn = 7
        Uranus = 8
        Neptune = 9
        Pluto = 10
    End Enum
    Public Enum moonMsg
        riseSetOnSpecifiedDay = 0
        noMoonRise = 1
        noMoonSet = 2
        downAllDay = 3
        upAllDay = 4
    End Enum
    Public Enum riseOrSet
        rise = 0
        ''' <summary>
        ''' Takes the value 1, one more than rise.
        ''' </summary>
        sets
    End Enum

    ''' <summary>
    ''' These zenith angles in degrees are 90 plus the depression below the horizon: 0.8333 for
    ''' the standard rise and set, then 6, 12 and 18 for civil, nautical and astronomical
    ''' twilight.
    ''' </summary>
    Public Const sunZenithStandard As Double = 90.8333
    Public Const sunZenithCivil As Double = 96.0
    Public Const sunZenithNautical As Double = 102.0
    Public Const sunZenithAstronomical As Double = 108.0
End Class
End Namespace
