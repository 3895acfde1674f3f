' Holds the program-wide catalogue and ephemeris data as shared fields, together with the record
' structures those fields use and a star-colour lookup. Most catalogues follow one pattern: an
' array of records, a count, and a Loaded flag that starts False, so callers can check whether
' data is present before reading the array. Several structures only allocate their arrays inside
' Initialize, so that call has to come before any element is read or written. LoadSpectralColours
' fills the colour table that GetSpectralColour searches, and it has to run before the first
' lookup.
Imports System.Drawing

Public NotInheritable Class ChartObjectsDataSets

    ''' <summary>
    ''' Latitude and longitude are stored as strings, so callers must convert them before any
    ''' calculation.
    ''' </summary>
    Public Structure cityType
        Dim country As String
        Dim city As String
        Dim latitude As String
        Dim longitude As String
    End Structure

    ''' <summary>
    ''' ReDim x(21) creates 22 slots, 0 to 21. The colour table uses 1 to 21 and leaves 0 empty, and
    ''' GetSpectralColour loops from 1 to this value. To add a spectral type, raise this constant
    ''' and fill the new index in LoadSpectralColours.
    ''' </summary>
    Public Const gSpectralTypeTotal As Short = 21
    ''' <summary>
    ''' Sentinel for maxSizeArcMins when an object's size is not known. AllChartObjects.Initialize
    ''' sets it, so check for it before treating the field as a size in arc minutes.
    ''' </summary>
    Public Const DSOSizeUnknown As Integer = -99

    ''' <summary>
    ''' Four parallel arrays: the same index in each describes one spectral type, as its code, an
    ''' example, its RGB written as text, and the matching Color.
    ''' </summary>
    Public Structure GSpectralTypeColour
        Dim SpectralType() As String
        Dim example() As String
        Dim rgbcolour() As String
        Dim colour() As Color
        ''' <summary>
        ''' A new instance has all four array fields set to Nothing, and indexing one throws
        ''' NullReferenceException, so this must run before any entry is set.
        ''' </summary>
        Public Sub Initialize()
            ReDim SpectralType(gSpectralTypeTotal)
            ReDim example(gSpectralTypeTotal)
            ReDim rgbcolour(gSpectralTypeTotal)
            ReDim colour(gSpectralTypeTotal)
        End Sub
    End Structure

    Public Shared gSpectralColour As GSpectralTypeColour
    ''' <summary>
    ''' Upper bound 89 gives 90 slots, 0 to 89. totalConst records how many are filled, and
    ''' constLoaded records whether filling has happened.
    ''' </summary>
    Public Shared constellations(89) As ConstellationType
    Public Shared totalConst As Short = 0
    Public Shared constLoaded As Boolean = False
    Public Structure ConstellationType
        Dim code As String
        Dim Name As String
        Dim MidRA As Double ' mid point of constellation
        Dim MidDec As Double
        Dim Span0Hr As String 'a constellation that spans the 0 hour RA; not necessary, but this allows extra sq deg within const to show on chart
        Dim plot_ra_min As Short
        Dim plot_ra_max As Short
        Dim plot_dec_min As Short
        Dim plot_dec_max As Short
    End Structure


    Public Enum EnumAgendaType
        Messier
        caldwell
        NGC
        ic
        Planet
        Personal
        Star
    End Enum

    ''' <summary>
    ''' One boundary point per row, tagged with its constellation code and a seq number. span_0hr_yn
    ''' is held as a string rather than a Boolean.
    ''' </summary>
    Public Structure ConstBoundaryPointsType
        Dim const_code As String
        Dim Ra As Double
        Dim Dec As Double
        Dim span_0hr_yn As String
        Dim seq As Short
    End Structure

    ''' <summary>
    ''' One figure point per row, keyed by constellation code and seq. totalConstFigPts and
    ''' constFigPtsLoaded below describe the constFigure array.
    ''' </summary>
    Public Structure ConstFigureType
        Dim ConstCode As String
        Dim seq As Short
        Dim Ra As Double
        Dim Dec As Double
    End Structure

    ' array of constellation boundary points that crosses Zero hr
    Public Shared ConstBoundaryPoints() As ConstBoundaryPointsType
    Public Shared TotalBoundaryPts As Integer = 0
    Public Shared ConstBoundaryPointsLoaded As Boolean = False
    Public Shared constFigure() As ConstFigureType
    Public Shared totalConstFigPts As Integer = 0
    Public Shared constFigPtsLoaded As Boolean = False
    ''' <summary>
    ''' A flag with no array of its own in this class.
    ''' </summary>
    Public Shared imagesLoaded As Boolean = False



    ''' <summary>
    ''' One object from any catalogue in a single shape. The type field names the catalogue it came
    ''' from, and position is kept both as text (RA, Dec) and as numbers (RADouble, DecDouble).
    ''' </summary>
    Public Structure AllChartObjects
        Dim code As String
        Dim Xpos As Integer
        Dim YPos As Integer
        Dim fullDescription As String
        Dim oneLineDescription As String
        Dim RA As String
        Dim Dec As String
        Dim RADouble As Double 'these 2 values allow for objects to reduce db calls in determine if it is visible in chart area
        Dim DecDouble As Double
        Dim type As catalogueType
        Dim chartObjectType As String
        Dim commonName As String
        Dim mag As String
        Dim size As String
        Dim maxSizeArcMins As Integer
        Dim constCode As String
        Dim ConstFullName As String
        Dim ngcType As String
        Dim NGCorIC As String
        Dim ngcCodedDesc As String

        ''' <summary>
        ''' Resetting every field matters when a record is reused. Without it, type would keep its
        ''' default enum value 0, which is catalogueType.Moon, not noObject. A default
        ''' maxSizeArcMins of 0 would also look like a real size instead of the DSOSizeUnknown
        ''' sentinel.
        ''' </summary>
        Sub Initialize()
            Xpos = 0
            YPos = 0
            fullDescription = ""
            oneLineDescription = ""
            RA = ""
            Dec = ""
            RADouble = 0D
            DecDouble = 0D
            type = catalogueType.noObject
            chartObjectType = ""
            commonName = ""
            mag = ""
            size = ""
            maxSizeArcMins = DSOSizeUnknown
            code = ""
            constCode = ""
            ConstFullName = ""
            ngcType = ""
            NGCorIC = ""
            ngcCodedDesc = ""
        End Sub
    End Structure


    ''' <summary>
    ''' Fixed at 400. herschel400 is declared with upper bound 401, giving 402 slots, which leaves
    ''' room for 1-based indexes up to 400 and beyond.
    ''' </summary>
    Public Const herschel400NbrLoaded As Integer = 400
    ''' <summary>
    ''' Upper bound 110 gives 111 slots, so indexes 1 to 110 can be used without touching slot 0.
    ''' caldwell has the same size, and CaldwellNbrLoaded counts how many of its slots are filled.
    ''' </summary>
    Public Shared messier(110) As TypeMessierCaldwell
    Public Shared messierLoaded As Boolean = False
    Public Shared caldwell(110) As TypeMessierCaldwell
    Public Shared caldwellLoaded As Boolean = False
    Public Shared CaldwellNbrLoaded As Short = 0

    ''' <summary>
    ''' Declared without a size, so these arrays stay Nothing until something allocates them. Check
    ''' the matching Loaded flag before indexing.
    ''' </summary>
    Public Shared brightQuasars() As TypeBrightQuasars
    Public Shared brightQuasarsLoaded As Boolean = False
    Public Shared brightQuasarsNbrLoaded As Integer = 0

    Public Shared meteorShowers() As TypeMeteorShowers
    Public Shared meteorShowersLoaded As Boolean = False
    Public Shared meteorShowersNbrLoaded As Integer = 0

    Public Shared ObsListObjects() As TypeObservationListObjects
    Public Shared ObsListLoaded As Boolean = False
    Public Shared ObsListNbrLoaded As Short = 0
    Public Shared herschel400(401) As TypeHerschel400
    Public Shared herschel400Loaded As Boolean = False

    Public Shared NGC2021Types() As NGC2021Type
    Public Shared totalNGC2021Type As Short = 0
    Public Shared NGC2021TypeLoaded As Boolean = False
    ''' <summary>
    ''' Unlike the other catalogues, these two structures carry their Loaded flag and Total inside
    ''' themselves rather than in separate shared fields.
    ''' </summary>
    Public Shared NGC2021 As AllNGC2021
    Public Shared NGCFinest As AllNGCFinest

    Public Shared bestObjects() As TypeBestObject ' Galaxies, Nebula, Planetary, Double, Variable
    Public Shared bestObjectsLoaded As Boolean = False
    ''' <summary>
    ''' bestObjectsTotal and doubleStarsTotal start at -1, while most other counters start at 0.
    ''' G2VStarsTotal has no initialiser, so it starts at 0.
    ''' </summary>
    Public Shared bestObjectsTotal As Integer = -1
    Public Shared doubleStars() As AllDoubleStars
    Public Shared doubleStarsLoaded As Boolean = False
    Public Shared doubleStarsTotal As Integer = -1
    Public Shared G2VStars() As AllG2Vstars
    Public Shared G2VStarsLoaded As Boolean = False
    Public Shared G2VStarsTotal As Integer

    ''' <summary>
    ''' The Milky Way outline is four PointF arrays, the top and bottom edges of an inner and an
    ''' outer region. Each array has its own count, while the single MilkyWayLoaded flag covers all
    ''' four.
    ''' </summary>
    Public Shared milkyWayInnerRegionTopRADec() As PointF
    Public Shared milkyWayInnerRegionBottomRADec() As PointF
    Public Shared totalMilkyWayInnerTopLoaded As Integer
    Public Shared totalMilkyWayInnerBottomLoaded As Integer
    Public Shared milkyWayOuterRegionTopRADec() As PointF
    Public Shared milkyWayOuterRegionBottomRADec() As PointF
    Public Shared totalMilkyWayOuterTopLoaded As Integer
    Public Shared totalMilkyWayOuterBottomLoaded As Integer
    Public Shared MilkyWayLoaded As Boolean = False

    Public Structure milkyWayPointsType
        Dim seq As Integer
        Dim RA As Double
        Dim Dec As Double
        Dim Alt As Integer
        Dim Az As Integer
        Dim PointXY As Point
    End Structure
    ''' <summary>
    ''' One shared instance, so it holds a single point at a time; each new point overwrites the
    ''' last.
    ''' </summary>
    Public Shared milkyWayPoints As milkyWayPointsType

    'Planets Moon Data
    Public Structure PlanetsType
        ''' <summary>
        ''' Parallel arrays: the same index in each refers to the same body, so all ten must be
        ''' written together for one body.
        ''' </summary>
        Dim pname() As String
        Dim Ra() As Double
        Dim Dec() As Double
        Dim Mag() As Double
        Dim Size() As Double
        Dim Phase() As Double
        Dim DistAU() As Double
        Dim Elong() As Double
        Dim RiseLocalTime() As Double
        Dim SetLocalTime() As Double
        ''' <summary>
        ''' ReDim with upper bound 9 gives 10 slots, 0 to 9. planetData starts with every array set
        ''' to Nothing, so this has to run before any planet is stored.
        ''' </summary>
        Public Sub Initialize()
            ReDim pname(9)
            ReDim Ra(9)
            ReDim Dec(9)
            ReDim Mag(9)
            ReDim Size(9)
            ReDim Phase(9)
            ReDim DistAU(9)
            ReDim Elong(9)
            ReDim RiseLocalTime(9)
            ReDim SetLocalTime(9)
        End Sub
    End Structure
    Public Shared planetData As PlanetsType
    Public Structure MoonType
        Dim Ra As Double
        Dim Dec As Double
        Dim Mag As Double
        Dim Size As Double
        Dim Phase As Double
        Dim DistAU As Double
        Dim Elong As Double
        Dim RiseUT As Double
        Dim Set_UT As Double
    End Structure
    ''' <summary>
    ''' Plain scalar fields, so unlike planetData it needs no Initialize before use.
    ''' </summary>
    Public Shared moonData As MoonType


    ' Stars data
    Public Structure AllStars
        Dim pos() As AllStarPositions
        Dim StarsLoaded As Boolean
        Dim TotalStars As Integer
        Dim MagLimitLoaded As Byte
        ''' <summary>
        ''' Only the flag and count are reset. pos and MagLimitLoaded keep their current contents,
        ''' so a reload has to replace pos separately.
        ''' </summary>
        Public Sub Initialize()
            StarsLoaded = False
            TotalStars = 0
        End Sub
    End Structure
    Public Shared stars As AllStars

    ''' <summary>
    ''' Same pattern as AllStars, but without MagLimitLoaded and with the smaller
    ''' AllUCAC4StarPositions record.
    ''' </summary>
    Public Structure AllUCAC4Stars
        Dim pos() As AllUCAC4StarPositions
        Dim StarsLoaded As Boolean
        Dim TotalStars As Integer
        Public Sub Initialize()
            StarsLoaded = False
            TotalStars = 0
        End Sub
    End Structure
    Public Shared starsUCAC4 As AllUCAC4Stars

    Public Structure AllVariableStars
        Dim pos() As AllStarPositions
        Dim StarsLoaded As Boolean
        Dim TotalStars As Integer
        Dim MagLimitLoaded As Byte
        Public Sub Initialize()
            StarsLoaded = False
            TotalStars = 0
        End Sub
    End Structure
    Public Shared variableStars As AllVariableStars

    ''' <summary>
    ''' Same pattern as AllStars, but with differently named fields: brightStarsLoaded and
    ''' TotalBrightStars.
    ''' </summary>
    Public Structure BrightStar
        Dim pos() As AllStarPositions
        Dim brightStarsLoaded As Boolean
        Dim TotalBrightStars As Integer
        Dim MagLimitLoaded As Byte
        Public Sub Initialize()
            brightStarsLoaded = False
            TotalBrightStars = 0
        End Sub
    End Structure
    Public Shared brightStars As BrightStar

    Public Structure AllNGC2021
        Dim pos() As AllNGC2021Positions
        Dim NGC2021Loaded As Boolean
        Dim Total As Integer
        Public Sub Initialize()
            NGC2021Loaded = False
            Total = 0
        End Sub
    End Structure

    Public Structure AllNGCFinest
        Dim pos() As AllNGCFinestPositions
        Dim NGCFinestLoaded As Boolean
        Dim Total As Integer
        Public Sub Initialize()
            NGCFinestLoaded = False
            Total = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Keeps only part of the listed source columns. RA and Dec are folded into Doubles, with the
    ''' declination sign also kept as text in DecSign.
    ''' </summary>
    Public Structure AllDoubleStars 'double_name ra_hr  ra_min ra_sec dec_deg dec_min dec_sec dec_azim Mag1 Mag2 Separation Epoch PMa PMd sao_nbr notes const
        Dim ObjectName As String
        Dim ConstCode As String
        Dim SAONbr As Integer
        Dim Name As String
        Dim Ra As Double
        Dim Dec As Double
        Dim DecSign As String
        Dim Separation As Double
        Dim MagComponent1 As Double
        Dim MagComponent2 As Double
        Dim Notes As String

    End Structure
    Public Structure AllG2Vstars 'HIP   Alt.    AstroRef     RA       Dec         Plx      pm_RA     pm_Dec      e_RA     e_Dec    e_Plx   Hpmag   B-V    Nc         V-I       SpType
        Dim hip As String 'identifier
        Dim Ra As Double
        Dim Dec As Double
        Dim DecSign As String
        Dim Mag As Double
        Dim SpectralType As String
    End Structure
    ''' <summary>
    ''' Ra and Dec are Single here, and magnitudes and separation are strings. Unlike the Double
    ''' fields elsewhere, they need converting before any numeric comparison.
    ''' </summary>
    Public Structure TypeBestObject 'All Objects data except for LX200 data - 02-06-2022
        Dim Name As String
        Dim ConstCode As String
        Dim lx200_keypad As String
        Dim MagPrimary As String
        Dim MagSecondary As String
        Dim Separation As String
        Dim chartObjectType As String
        Dim Ra As Single
        Dim Dec As Single
        Dim size As String
        Dim maxSizeArcMins As Integer
        Dim desc As String
    End Structure
    Public Structure TypeBrightQuasars
        Dim ObjectName As String
        Dim constCode As String
        Dim Q As String
        Dim RA As Double
        Dim Dec As Double
        Dim z As String
        Dim mag As String
        Dim M As String
        Dim dist As String
        Dim Notes As String
    End Structure
    Public Structure TypeMeteorShowers 'Meteor_id, Meteor_Name, DateOfMax, Activity,ZHR,RadiantConstellation,RAhr,RaMin, DecDeg, DecMin, Speed, Notes
        Dim name As String
        Dim dateOfMax As String
        Dim ZHR As String
        Dim radiantConstellation As String
        Dim RA As Double
        Dim Dec As Double
        Dim Notes As String
    End Structure

    Public Structure TypeLX200Stars 'this uses a subjective magic number to identify bright start in array Stars()
        Dim Ra As Double
        Dim Dec As Double
        Dim Mag As Double
        Dim Name As String
        Dim nbr As Short
        Dim align As Boolean
        Dim const_code As String
    End Structure
    Public Shared LX200Stars() As TypeLX200Stars
    Public Shared totalLX200Stars As Short = 0
    Public Shared LX200StarsLoaded As Boolean = False

    ''' <summary>
    ''' Mag is numeric while size is free text, and maxSizeArcMins holds the numeric size, or
    ''' DSOSizeUnknown when it is not known.
    ''' </summary>
    Public Structure TypeMessierCaldwell
        Dim no As Short
        Dim constCode As String
        Dim name As String
        Dim Ra As Double
        Dim Dec As Double
        Dim description As String
        Dim chartObjectType As String
        Dim Mag As Double
        Dim size As String
        Dim maxSizeArcMins As Integer
    End Structure

    ''' <summary>
    ''' Ra and Dec are strings here, unlike most other catalogues, so they must be parsed before any
    ''' position test. nbr is text, while ngcNbr is an Integer.
    ''' </summary>
    Public Structure TypeHerschel400
        Dim nbr As String
        Dim ngcNbr As Integer
        Dim constCode As String
        Dim Ra As String
        Dim Dec As String
        Dim desc As String
        Dim chartObjectType As String
        Dim Mag As Double
        Dim size As String
        Dim maxSizeArcMins As Integer
    End Structure

    Public Structure NGC2021Type
        Dim code As String
        Dim Description As String
    End Structure

    Public Structure TypeObservationListObjects
        Dim no As Short
        Dim designation As String
        Dim constellation As String
        Dim chartObjectType As String
        Dim Ra As Double
        Dim Dec As Double
        Dim notes As String
        Dim size As String
        Dim maxSizeArcMins As Integer
        Dim distance As String
        Dim Mag As Double
    End Structure

    Public Structure DeepSkyObjectType
        Dim code As String
        Dim messierType As String
        Dim caldwellType As String
        Dim ObsListType As String
        Dim Description As String
    End Structure

    ''' <summary>
    ''' Each entry links one code to the type text used by the Messier, Caldwell and
    ''' observation-list catalogues, plus a description. deepSkyObjectTypeNbr counts the filled
    ''' entries.
    ''' </summary>
    Public Shared deepSkyObjectTypes() As DeepSkyObjectType
    Public Shared deepSkyObjectTypeNbr As Short = 0
    Public Shared deepSkyObjectTypeLoaded As Boolean = False

    Public Shared cities() As cityType
    Public Shared citiesNbr As Integer = 0
    Public Shared citiesLoaded As Boolean = False

    ''' <summary>
    ''' Positions, magnitudes and sizes are Single. maxSizeArcMins is Single here but Integer in the
    ''' other records.
    ''' </summary>
    Public Structure AllNGC2021Positions
        Dim NGCorIC As String
        Dim no As String
        Dim Extension As String
        Dim Components As String
        Dim Status As Integer
        Dim ConstCode As String
        Dim Ra As Single
        Dim Dec As Single
        Dim BMAG As Single
        Dim VMAG As Single
        Dim BminusV As Single
        Dim SurfaceBrightness As Single
        Dim Xsize As Single
        Dim Ysize As Single
        Dim maxSizeArcMins As Single
        Dim PA As Integer
        Dim Type As String
        Dim chartObjectType As String
        Dim redShift As Single
        Dim DistMPC As Single
        Dim MD As Single
        Dim ID As String
        Dim desc As String
    End Structure
    Public Structure AllNGCFinestPositions
        Dim id As String
        Dim ConstCode As String
        Dim name As String
        Dim chartObjectType As String
        Dim MsrNbr As String
        Dim CaldwellNbr As String
        Dim Ra As Single
        Dim Dec As Single
        Dim Magnitude As Single
        Dim size As String
        Dim maxSizeArcMins As Integer
        Dim bestSeen As String
        Dim remarks As String
    End Structure

    ''' <summary>
    ''' Constants inside a structure are reached through the type name without an instance. For
    ''' example, chartObjectTypes.planet gives "PLT" and chartObjectTypes.unknown gives "UKN".
    ''' </summary>
    Public Structure chartObjectTypes
        Const galaxy As String = "GAL"
        Const openCluster As String = "OC"
        Const globCluster As String = "GC"
        Const planetaryNeb As String = "PN"
        Const nebulaGeneral As String = "DN"
        Const nebulaBright As String = "BN"
        Const superNovaRemnant As String = "SN"
        Const NGCpart As String = "NGC"
        Const ICpart As String = "IC"
        Const star As String = "STAR"
        Const doubleStar As String = "DS"
        Const G2Vstar As String = "G2V"
        Const brightStar As String = "BS"
        Const variableStar As String = "VS"
        Const guideStar As String = "GUIDE"
        Const quasar As String = "QSR"
        Const meteorShower As String = "MTS"
        Const planet As String = "PLT"
        Const comet As String = "CMT"
        Const unknown As String = "UKN"
    End Structure

    ''' <summary>
    ''' Moon is value 0, the default for any catalogueType field that is never assigned. That is why
    ''' AllChartObjects.Initialize sets noObject explicitly.
    ''' </summary>
    Public Enum catalogueType
        Moon
        Star
        UCAC4Star
        G2Vstar
        brightStar
        DoubleStar
        VarStar
        Quasar
        Planet
        Messier
        Caldwell
        NGC2021
        NGCFinest
        herschel
        observationListObject
        noObject
        comet
        meteorShower
    End Enum

    ''' <summary>
    ''' Shared record layout for the stars, variableStars and brightStars collections. magvisualMin
    ''' is a string while MagVisualMax is Single, so the two cannot be compared directly.
    ''' </summary>
    Public Structure AllStarPositions
        Dim ID As String
        Dim Ra As Single
        Dim Dec As Single
        Dim DecSign As String
        Dim MagVisual As Single
        Dim MagVisualMax As Single
        Dim magvisualMin As String
        Dim SpectralType As String
        Dim Name As String
        Dim lx200AlignNbr As Short
        Dim Notes As String
        Dim skyscan_align_yn As String
        Dim const_code As String
        Dim period As String
        Dim type As String
    End Structure
    Public Structure AllUCAC4StarPositions
        Dim ID As String
        Dim Ra As Single
        Dim Dec As Single
        Dim DecSign As String
        Dim MagVisual As Single
    End Structure

#Region "Load Spectral Colours"
    ''' <summary>
    ''' Builds a fresh table each time it is called, replacing any earlier one. Slots 1 to 21 are
    ''' filled in class order O, B, A, F, G, K, M, and each entry stores its colour both as text and
    ''' as a Color. Because of this order, the first entry of each letter (O5, B1, A1, F0, G2, K0,
    ''' M2) is the one GetSpectralColour falls back to.
    ''' </summary>
    Public Shared Sub LoadSpectralColours()
        gSpectralColour = New GSpectralTypeColour
        gSpectralColour.Initialize()
        gSpectralColour.SpectralType(1) = "O5"
        gSpectralColour.rgbcolour(1) = "157 180 255"
        gSpectralColour.colour(1) = Color.FromArgb(157, 180, 255)
        gSpectralColour.example(1) = ""
        gSpectralColour.SpectralType(2) = "B1"
        gSpectralColour.rgbcolour(2) = "162 185 255"
        gSpectralColour.colour(2) = Color.FromArgb(162, 185, 255)
        gSpectralColour.example(2) = ""
        gSpectralColour.SpectralType(3) = "B3"
        gSpectralColour.rgbcolour(3) = "167 188 255"
        gSpectralColour.colour(3) = Color.FromArgb(167, 188, 255)
        gSpectralColour.example(3) = ""
        gSpectralColour.SpectralType(4) = "B5"
        gSpectralColour.rgbcolour(4) = "170 191 255"
        gSpectralColour.colour(4) = Color.FromArgb(170, 191, 255)
        gSpectralColour.example(4) = ""
        gSpectralColour.SpectralType(5) = "B8"
        gSpectralColour.rgbcolour(5) = "175 195 255"
        gSpectralColour.colour(5) = Color.FromArgb(175, 195, 255)
        gSpectralColour.example(5) = ""
        gSpectralColour.SpectralType(6) = "A1"
        gSpectralColour.rgbcolour(6) = "186 204 255"
        gSpectralColour.colour(6) = Color.FromArgb(186, 204, 255)
        gSpectralColour.example(6) = ""
        gSpectralColour.SpectralType(7) = "A3"
        gSpectralColour.rgbcolour(7) = "192 209 255"
        gSpectralColour.colour(7) = Color.FromArgb(192, 209, 255)
        gSpectralColour.example(7) = ""
        gSpectralColour.SpectralType(8) = "A5"
        gSpectralColour.rgbcolour(8) = "202 216 255"
        gSpectralColour.colour(8) = Color.FromArgb(202, 216, 255)
        gSpectralColour.example(8) = ""
        gSpectralColour.SpectralType(9) = "F0"
        gSpectralColour.rgbcolour(9) = "228 232 255"
        gSpectralColour.colour(9) = Color.FromArgb(228, 232, 255)
        gSpectralColour.example(9) = ""
        gSpectralColour.SpectralType(10) = "F2"
        gSpectralColour.rgbcolour(10) = "237 238 255"
        gSpectralColour.colour(10) = Color.FromArgb(237, 238, 255)
        gSpectralColour.example(10) = ""
        gSpectralColour.SpectralType(11) = "F5"
        gSpectralColour.rgbcolour(11) = "251 248 255"
        gSpectralColour.colour(11) = Color.FromArgb(251, 248, 255)
        gSpectralColour.example(11) = ""
        gSpectralColour.SpectralType(12) = "F8"
        gSpectralColour.rgbcolour(12) = "255 249 249"
        gSpectralColour.colour(12) = Color.FromArgb(255, 249, 249)
        gSpectralColour.example(12) = ""
        gSpectralColour.SpectralType(13) = "G2"
        gSpectralColour.rgbcolour(13) = "255 245 236"
        gSpectralColour.colour(13) = Color.FromArgb(255, 245, 236)
        gSpectralColour.example(13) = ""
        gSpectralColour.SpectralType(14) = "G5"
        gSpectralColour.rgbcolour(14) = "255 244 232"
        gSpectralColour.colour(14) = Color.FromArgb(255, 244, 232)
        gSpectralColour.example(14) = ""
        gSpectralColour.SpectralType(15) = "G8"
        gSpectralColour.rgbcolour(15) = "255 241 223"
        gSpectralColour.colour(15) = Color.FromArgb(255, 241, 223)
        gSpectralColour.example(15) = ""
        gSpectralColour.SpectralType(16) = "K0"
        gSpectralColour.rgbcolour(16) = "255 235 209"
        gSpectralColour.colour(16) = Color.FromArgb(255, 235, 209)
        gSpectralColour.example(16) = ""
        gSpectralColour.SpectralType(17) = "K4"
        gSpectralColour.rgbcolour(17) = "255 215 174"
        gSpectralColour.colour(17) = Color.FromArgb(255, 215, 174)
        gSpectralColour.example(17) = ""
        gSpectralColour.SpectralType(18) = "K7"
        gSpectralColour.rgbcolour(18) = "255 198 144"
        gSpectralColour.colour(18) = Color.FromArgb(255, 198, 144)
        gSpectralColour.example(18) = ""
        gSpectralColour.SpectralType(19) = "M2"
        gSpectralColour.rgbcolour(19) = "255 190 127"
        gSpectralColour.colour(19) = Color.FromArgb(255, 190, 127)
        gSpectralColour.example(19) = ""
        gSpectralColour.SpectralType(20) = "M4"
        gSpectralColour.rgbcolour(20) = "255 187 123"
        gSpectralColour.colour(20) = Color.FromArgb(255, 187, 123)
        gSpectralColour.example(20) = ""
        ' M6 reuses the same RGB values as M4.
        gSpectralColour.SpectralType(21) = "M6"
        gSpectralColour.rgbcolour(21) = "255 187 123"
        gSpectralColour.colour(21) = Color.FromArgb(255, 187, 123)
        gSpectralColour.example(21) = ""
    End Sub
#End Region

#Region "Get Spectral Colour"
    ''' <summary>
    ''' Looks for an exact spectral-type match first, then for the first entry with the same class
    ''' letter, and otherwise returns white. "M6" matches slot 21 exactly. "K5" has no exact entry,
    ''' so it falls back to K0 in slot 16, giving 255, 235, 209.
    ''' </summary>
    Public Shared Function GetSpectralColour(pSpectralType As String) As Color
        Dim x As Byte
        Dim pColor As Color
        ' A new Color equals the default Color value, and the later "= Nothing" tests compare
        ' against that default to mean "not found yet".
        pColor = New Color
        ' Returning early here also protects the Substring(0, 1) calls below, which would throw on
        ' an empty string.
        If pSpectralType = "" Then Return Color.White
        ' Slot 0 is skipped because it is never filled. If LoadSpectralColours has not run,
        ' SpectralType is Nothing and this indexing throws.
        For x = 1 To gSpectralTypeTotal
            If gSpectralColour.SpectralType(x) = pSpectralType Then
                pColor = gSpectralColour.colour(x)
                Exit For
            End If
        Next
        If pColor = Nothing Then
            ' drop 2nd character and see if it is a match
            For x = 1 To gSpectralTypeTotal
                ' Relies on every slot from 1 to 21 holding a non-empty code, which
                ' LoadSpectralColours provides. For example, "G0" reaches this step and matches G2
                ' in slot 13.
                If gSpectralColour.SpectralType(x).Substring(0, 1) = pSpectralType.Substring(0, 1) Then
                    pColor = gSpectralColour.colour(x)
                    Exit For
                End If
            Next
        End If
        ' Reached when even the class letter is missing from the table, for example "C" or "W", so
        ' those stars are drawn white.
        If pColor = Nothing Then
            pColor = Color.White
        End If
        Return pColor
    End Function
#End Region


End Class
