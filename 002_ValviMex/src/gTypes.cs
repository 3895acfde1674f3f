namespace ValviMex
{
    public sealed class gTypes
    {

        public enum apparentOrMean
        {
            Apparent = 0,
            Mean = 1
        }

        /// <summary>
        /// Numeric values are fixed; keep them unchanged wherever they are stored or cast.
        /// </summary>
        public enum ePlanet
        {
            All = 0,
            Sun = 1,
            Mercury = 2,
            Venus = 3,
            Earth = 4,
            Mars = 5,
            Jupiter = 6,
            Saturn = 7,
            Uranus = 8,
            Neptune = 9,
            Pluto = 10
        }
        public enum moonMsg
        {
            riseSetOnSpecifiedDay = 0,
            noMoonRise = 1,
            noMoonSet = 2,
            downAllDay = 3,
            upAllDay = 4
        }
        public enum riseOrSet
        {
            rise = 0,
            /// <summary>
            /// Takes the value 1, one more than rise.
            /// </summary>
            sets
        }

        /// <summary>
        /// These zenith angles in degrees are 90 plus the depression below the horizon: 0.8333 for
        /// the standard rise and set, then 6, 12 and 18 for civil, nautical and astronomical
        /// twilight.
        /// </summary>
        public const double sunZenithStandard = 90.8333;
        public const double sunZenithCivil = 96.0;
        public const double sunZenithNautical = 102.0;
        public const double sunZenithAstronomical = 108.0;
    }
}
