/*
 * Stores tribute defaults as plain properties. The integer type, fund and letter values start at
 * 0, the flags at false, the three notepad strings at null, and the notepad date type at
 * SpecificDate.
 */
namespace SolveVel.Base.Import.ProfileSettings
{
    public class Tribute
    {
        public int Tribute_DefaultNotepadType { get; set; }
        public eDefaultNotepadDateType Tribute_DefaultNotepadDateType { get; set; }
        public enum eDefaultNotepadDateType
        {
            SpecificDate,
            ImportDate,
            GiftDate
        }
        /// <summary>
        /// Held as a string rather than a DateTime, so no parsing or format check happens on set.
        /// </summary>
        public string Tribute_DefaultNotepadDate { get; set; }
        public string Tribute_DefaultNotepadTitle { get; set; }
        public string Tribute_DefaultNotepadDescription { get; set; }

        public bool Tribute_IsTributeProfile { get; set; }
        public bool Tribute_MatchToExisting { get; set; }

        public int Tribute_DefaultTributeType { get; set; }

        public bool Tribute_DefaultIsAcknowledgee { get; set; }

        public int Tribute_DefaultFund { get; set; }

        public bool Tribute_DefaultDateFromToday { get; set; }

        public int Tribute_DefaultAcknowledgeeLetter { get; set; }
        public bool Tribute_OverrideGiftFund { get; set; }
        public bool Tribute_MarkTributeGiftAcknowledged { get; set; }
    }
}
