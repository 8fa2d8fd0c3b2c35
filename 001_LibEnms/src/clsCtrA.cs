/*
 * Holds one contract row in memory with its deal, client, agency and channel labels, plus flags
 * for processing state. The string properties wrap nullable backing fields and hand back an empty
 * string instead of null, so callers can concatenate or compare without null checks. The CtNr
 * number encodes a year and a month, which Year and Month pull out by arithmetic and by character
 * position.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Data;

namespace LibEnms
{
    public class clsCtrA
    {
        public string CtID = "";
        public int CtNr = 0;
        private string _ctSUN;

        public string Ct_SUN
        {
            get
            {
                string Ct_SUN = "";
                if ((object)_ctSUN != DBNull.Value && _ctSUN != null) { Ct_SUN = _ctSUN; }

                return Ct_SUN;
            }
            set
            {
                _ctSUN = value;
            }
        }
        public int Ct_Invoiced = 0;
        private string _deID = "";

        public string DeID
        {
            get
            {
                string DeID = "";
                if ((object)_deID != DBNull.Value && _deID != null)
                { DeID = _deID; }

                return DeID;
            }
            set
            {
                _deID = value;
            }
        }
        private string _deNr;

        /// <summary>
        /// Typed as object so either constructor argument can be assigned, but the setter stores
        /// the value as text through Conversions.ToString.
        /// </summary>
        public object DeNr
        {
            get
            {
                object DeNr = "";
                if ((object)_deNr != DBNull.Value && _deNr != null) { DeNr = _deNr; }

                return DeNr;
            }
            set
            {
                _deNr = Conversions.ToString(value);
            }
        }
        private string _Client;

        public string Client
        {
            get
            {
                string Client = "";
                if ((object)_Client != DBNull.Value && _Client != null)
                { Client = _Client; }

                return Client;
            }
            set
            {
                _Client = value;
            }
        }
        private string _Agency;

        public string Agency
        {
            get
            {
                string Agency = "";
                if ((object)_Agency != DBNull.Value && _Agency != null)
                { Agency = _Agency; }

                return Agency;
            }
            set
            {
                _Agency = value;
            }
        }
        private string _ChannelID;

        public string ChannelID
        {
            get
            {
                string ChannelID = "";
                if ((object)_ChannelID != DBNull.Value && _ChannelID != null)
                { ChannelID = _ChannelID; }

                return ChannelID;
            }
            set
            {
                _ChannelID = value;
            }
        }
        private string _ChannelName;

        public string ChannelName
        {
            get
            {
                string ChannelName = "";
                if (((object)_ChannelName != DBNull.Value) & (_ChannelName != null))
                {
                    ChannelName = _ChannelName;
                }

                return ChannelName;
            }
            set
            {
                _ChannelName = value;
            }
        }

        public clsCtrA(string pCtID)
        {
            arSelectedFields = new ArrayList();
            IsCalculated = false;
            IsExported = false;
            CtID = pCtID;
        }

        /// <summary>
        /// Also recreated by both constructors, so each instance starts with its own empty list.
        /// </summary>
        public ArrayList arSelectedFields = new ArrayList();

        /// <summary>
        /// IIf evaluates both branches before choosing; a DBNull or null deal ID or deal number is
        /// replaced by an empty string.
        /// </summary>
        public clsCtrA(string pCtID, int pCtNr, object pDeID, object pDeNr, string pCtSun, int pCtInvoiced)
        {
            arSelectedFields = new ArrayList();
            IsCalculated = false;
            IsExported = false;
            CtID = pCtID;
            CtNr = pCtNr;
            Ct_SUN = pCtSun;
            Ct_Invoiced = pCtInvoiced;
            DeID = Conversions.ToString(Interaction.IIf(pDeID != DBNull.Value && pDeID != null, pDeID, ""));
            DeNr = Interaction.IIf(pDeNr != DBNull.Value && pDeNr != null, pDeNr, "");
        }

        /// <summary>
        /// Takes the integer part of CtNr divided by 100000; e.g. 202403015 gives 2024.03015 and so
        /// 2024. This matches the first four digits only for nine-digit numbers.
        /// </summary>
        public int Year()
        {
            return checked((int)Conversion.Int(CtNr / 100000d));
        }

        public int Month()
        {
            // Reads the fifth and sixth characters of the decimal text; e.g. 202403015 gives "03"
            // and so 3. A CtNr shorter than six digits, including the default 0, throws
            // ArgumentOutOfRangeException.
            return Convert.ToInt32(Conversion.Val(CtNr.ToString().Substring(4, 2)));
        }

        /// <summary>
        /// Both flags are reset to false by the constructors; mDR stays null until a caller assigns
        /// the source row.
        /// </summary>
        public DataRow mDR = null;
        public bool IsCalculated = false;
        public bool IsExported = false;
    }
}
