/*
 * Static helpers for form input: a keystroke filter for numeric fields, a wait/default cursor
 * switch, and an inclusive range check that tells the user the allowed bounds.
 */
using Microsoft.VisualBasic;

namespace ValviMex
{
    public sealed class fieldValidation
    {

        //Messages & strings
        public static short UtlNumericOnly(short pKeyAscii, bool pSign = false)
        {
            // Returns the key code to accept a key or 0 to reject it. With pSign, "+" and "-"
            // pass; otherwise only 0-9 (48-57), backspace (8) and tab (9) pass. Any other key
            // beeps, so "a" (97) returns 0.
            short UtlNumericOnlyRet = default;

            if (pSign & (pKeyAscii == Strings.Asc("+") | pKeyAscii == Strings.Asc("-")))
            {
                UtlNumericOnlyRet = pKeyAscii;
                return UtlNumericOnlyRet;
            }
            if (((pKeyAscii < 48 | pKeyAscii > 57)) & pKeyAscii != 8 & pKeyAscii != 9)
            {
                UtlNumericOnlyRet = 0;
                Interaction.Beep();
            }
            else
            {
                UtlNumericOnlyRet = pKeyAscii;
            }

            return UtlNumericOnlyRet;
        }
        public const short Working = 0;
        public const short Normal = 1;
        /// <summary>
        /// Working shows the wait cursor, and Normal or any other value restores the default.
        /// </summary>
        public static void utlChangeCursor(short pType)
        {
            switch (pType)
            {
                case Working:
                    {
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
                        break;
                    }

                case Normal:
                    {
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
                        break;
                    }

                default:
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
                    break;
            }
        }

        /// <summary>
        /// The check is inclusive at both ends, only pval is tested, and pstr only names the field
        /// in the message. Conversion.Str gives positive numbers a leading space, so bounds of -90
        /// and 90 read "must be between -90 and  90".
        /// </summary>
        public static bool valNbrRange(string pstr, double plow, double phigh, double pval)
        {
            if (pval < plow | pval > phigh)
            {
                EvroRio.ValrilinMsg.MsgOK(pstr + " must be between " + Conversion.Str(plow) + " and " + Conversion.Str(phigh), "VALRILIN Solar System");
                return false;
            }
            return true;

        }
    }
}
