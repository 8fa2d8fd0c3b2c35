/*
 * Groups the enumerations shared across the library as members nested in the static Enums class,
 * plus one top-level enum. Several carry explicit values, and those values must be kept when
 * members are added or reordered.
 */
namespace LibEnms.Utils
{
    public static class Enums
    {


        /// <summary>
        /// Values begin at 8 and skip 11, so they cannot be treated as a contiguous range or as
        /// array indexes.
        /// </summary>
        public enum AreaAcces
        {
            ClientsAgencies = 8,
            Products = 9,
            Categories = 10,
            AddrBook = 12,
            SalesPers = 13,
            Tapes = 14,
            Shows = 15,
            Schedule = 16,
            BreakPattern = 17,
            TargetGroup = 18,
            Currency = 19,
            Company = 20,
            Contract = 21,
            Deal = 22,
            TaxDisc = 23,
            Channel = 24,
            Financial = 25,
            ScheduleShort = 26,
            MenusSetup = 27,
            SoloSpotBreak = 28,
            AsRun = 29,
            LengthCorrection = 30,
            FormulaTemplates = 31,
            ProgramRtgEstimates = 32,
            ExchangeRate = 33,
            PrepareForInvoice = 34,
            Invoice = 35,
            TapesLabels = 36,
            Industry = 37,
            InvoiceBy = 38,
            Budget = 39,
            ContractEmails = 40,
            PriceCalculationSettings = 41,
            DealsApproval = 42,
            Commitment = 43,
            Tasks = 44,
            InfoDatabase = 45,
            Administrator = 46
        }

        public enum ValueSet
        {
            None = 0,
            FirstSet = 1,
            Estimates = 2,
            ActEst = 3,
            All = 4
        }
        public enum WindowStatusValues
        {
            Modeless,
            Modal
        }

        /// <summary>
        /// Unnumbered members follow the previous value: empty is 0, Television 1, Radio 2, then
        /// Internet jumps to 5 and Manager to 8.
        /// </summary>
        public enum eDomains
        {
            empty,
            Television,
            Radio,
            Internet = 5,
            Manager = 8
        }
        public enum eRecordSates
        {
            Ok,
            Modify,
            Deleted
        }
        /// <summary>
        /// Members 0 to 4 are used as keys by CoeffCorrespondenceModule, and their names become
        /// captions there, so renaming one changes the displayed text.
        /// </summary>
        public enum enmCoeffCorrespondence
        {
            none,
            PremiumProgram,
            CoBranding,
            SoloSpot,
            TopAndTail
        }

        public enum enmContractHeaderAction
        {
            JustData,
            Add,
            Edit,
            View
        }
    }

    /// <summary>
    /// Declared outside Enums, so it is referenced as LibEnms.Utils.ImportMediaPlanFrom without the
    /// Enums prefix.
    /// </summary>
    public enum ImportMediaPlanFrom
    {
        Excel,
        Future
    }
}
