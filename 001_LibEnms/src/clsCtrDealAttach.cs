/*
 * Carries a lighter contract record for deal attachments, and a name/value pair type for its
 * selected fields.
 */
using Microsoft.VisualBasic;
using System;
using System.Collections;
using System.Data;

namespace LibEnms
{
    public class clsCtrDealAttach
    {
        public string CtID;
        public int CtNr = 0;
        public ArrayList arSelectedFields = new ArrayList();
        public string Client;
        public string Agency;
        public string ChannelID;
        public string DeID;
        public DataRow mDR = null;

        public clsCtrDealAttach()
        {
            arSelectedFields = new ArrayList();
        }

        /// <summary>
        /// Uses the same CtNr layout as clsCtrA: 202403015 gives year 2024 and month 3.
        /// </summary>
        public int Year()
        {
            return checked((int)Conversion.Int(CtNr / 100000d));
        }

        public int Month()
        {
            return Convert.ToInt32(Conversion.Val(CtNr.ToString().Substring(4, 2)));
        }
    }

    public class clsCtrDealAttachFieldsList
    {
        public string mField = "";
        /// <summary>
        /// The value is untyped so any column value can be paired with its field name.
        /// </summary>
        public object mValue;

        public clsCtrDealAttachFieldsList()
        {
            mField = "";
        }
    }
}
