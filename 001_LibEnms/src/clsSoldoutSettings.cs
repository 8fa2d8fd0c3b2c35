/*
 * Computes sold-out time limits for two daily time bands and queries the database for per-channel
 * time limits. The constructor reads a percentage from layout settings through LayoutRead, falls
 * back to 20, and stores it as a fraction in mTL_percent. Band boundaries are kept in hours and
 * exposed in units of hours times 3600 times 25, and each band limit multiplies its band length by
 * that fraction. GetTLfrmBr and GetTLfrmBrBreaks each open their own connection from the given
 * user's connection string, call a stored procedure and dispose their ADO.NET objects in finally
 * blocks.
 */
using System;
using LibP;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Data.SqlClient;
using System.Data;


namespace LibEnms
{
    public class clsSoldoutSettings
    {
        /// <summary>
        /// Used only by LayoutRead; the two query methods take their own CUser argument, which
        /// hides this field.
        /// </summary>
        private CUser oUser = null;
        /// <summary>
        /// The default bands run from hour 6 to 18 and from 18 to 24; changing these fields changes
        /// every computed property below.
        /// </summary>
        public long mTL1_startH = 6;
        public long mTL1_endH = 18;
        public long mTL2_startH = 18;
        public long mTL2_endH = 24;
        /// <summary>
        /// The 0.2 default is overwritten by the constructor, which divides the percentage it reads
        /// by 100.
        /// </summary>
        public decimal mTL_percent = 0.2m;

        /// <summary>
        /// The percentage is read from the database during construction, so creating an instance
        /// opens a connection and may show a message box; e.g. a stored value of "25" gives 0.25.
        /// </summary>
        public clsSoldoutSettings(CUser _oUser)
        {
            oUser = _oUser;
            mTL_percent = (GetSoldOutPercent()) / 100m;
        }

        /// <summary>
        /// Converts hours to units of 3600 times 25 per hour; e.g. 6 gives 540000. Checked
        /// arithmetic throws OverflowException instead of wrapping.
        /// </summary>
        public long mTL1_start
        {
            get
            {
                return checked(mTL1_startH * 3600 * 25);
            }
        }

        public long mTL1_end
        {
            get
            {
                return checked(mTL1_endH * 3600 * 25);
            }
        }

        public long mTL2_start
        {
            get
            {
                return checked(mTL2_startH * 3600 * 25);
            }
        }

        public long mTL2_end
        {
            get
            {
                return checked(mTL2_endH * 3600 * 25);
            }
        }

        /// <summary>
        /// Band length times the fraction: (18 - 6) times 90000 is 1080000, and times 0.2 gives
        /// 216000. Convert.ToInt64 rounds a fractional decimal to the nearest integer, with ties
        /// going to the even one.
        /// </summary>
        public long mTL1_TL
        {
            get
            {
                return Convert.ToInt64(decimal.Multiply(new decimal(checked((mTL1_endH - mTL1_startH) * 3600 * 25)), mTL_percent));
            }
        }

        /// <summary>
        /// Same rule for the second band: (24 - 18) times 90000 is 540000, and times 0.2 gives
        /// 108000.
        /// </summary>
        public long mTL2_TL
        {
            get
            {
                return Convert.ToInt64(decimal.Multiply(new decimal(checked((mTL2_endH - mTL2_startH) * 3600 * 25)), mTL_percent));
            }
        }

        /// <summary>
        /// Returns the dpb_timelimit value from the first result row. It returns 0 for a null or
        /// empty channel ID, for no row or for a null value, and returns -9 on a SqlException.
        /// Other exceptions reach the caller after the finally block disposes the objects.
        /// </summary>
        public long GetTLfrmBr(CUser oUser, string mChID, long mDateFrom, long mDateTo, long mTSs, long mTSe)
        {
            long mTL = 0;
            // A null or empty channel ID skips the database entirely and yields 0.
            if ((object)mChID != DBNull.Value & mChID != null & mChID != "")
            {
                DataSet mDS = new DataSet();
                SqlConnection mConn = new SqlConnection();
                SqlCommand mCmd = new SqlCommand();
                SqlDataAdapter oAdapt = new SqlDataAdapter();
                try
                {

                    mConn.ConnectionString = oUser.mConnectString;
                    mConn.Open();

                    mCmd.CommandText = "prcDPB_SoldOutTimeLimit_TS";
                    mCmd.CommandType = CommandType.StoredProcedure;
                    mCmd.Connection = mConn;
                    mCmd.CommandTimeout = oUser.ConnectionTimeout;

                    SqlParameter prmch_ID = mCmd.Parameters.Add("@m_ch_ID", SqlDbType.VarChar);
                    prmch_ID.Direction = ParameterDirection.Input;
                    prmch_ID.Value = mChID;

                    SqlParameter prmdateFrom = mCmd.Parameters.Add("@m_dateFrom", SqlDbType.BigInt);
                    prmdateFrom.Direction = ParameterDirection.Input;
                    prmdateFrom.Value = mDateFrom;

                    SqlParameter prmdateTo = mCmd.Parameters.Add("@m_dateTo", SqlDbType.BigInt);
                    prmdateTo.Direction = ParameterDirection.Input;
                    prmdateTo.Value = mDateTo;

                    SqlParameter prmmTSs = mCmd.Parameters.Add("@mTSs", SqlDbType.BigInt);
                    prmmTSs.Direction = ParameterDirection.Input;
                    prmmTSs.Value = mTSs;

                    SqlParameter prmmTSe = mCmd.Parameters.Add("@mTSe", SqlDbType.BigInt);
                    prmmTSe.Direction = ParameterDirection.Input;
                    prmmTSe.Value = mTSe;

                    oAdapt.SelectCommand = mCmd;

                    oAdapt.Fill(mDS);

                    if ((object)mDS != DBNull.Value & mDS != null && mDS.Tables.Count > 0 && mDS.Tables[0].Rows.Count > 0)
                    {
                        if (mDS.Tables[0].Rows[0]["dpb_timelimit"] == DBNull.Value | mDS.Tables[0].Rows[0]["dpb_timelimit"] == null)
                        {
                            mTL = 0;
                        }
                        else
                        {
                            mTL = Conversions.ToLong(mDS.Tables[0].Rows[0]["dpb_timelimit"]);
                        }
                    }
                    else
                    {
                        mTL = 0;
                    }

                    // Close runs only on the success path; on an exception, Dispose in the finally
                    // block closes the connection.
                    mConn.Close();
                }
                catch (SqlException)
                {
                    // -9 marks a database failure, so callers must not read it as a real limit.
                    mTL = -9;
                }

                finally
                {

                    oAdapt.Dispose();
                    mCmd.Dispose();
                    mConn.Dispose();
                    mDS.Dispose();
                }

            }
            else
            {
                mTL = 0;
            }
            return mTL;
        }

        /// <summary>
        /// Runs the break-level query with two time windows and returns the filled DataSet, which
        /// the caller must dispose. It returns null for a null or empty channel ID or on a
        /// SqlException. A successful call can still return a DataSet with no rows.
        /// </summary>
        public DataSet GetTLfrmBrBreaks(CUser oUser, string mChID, long mDateFrom, long mDateTo, long mTSs1, long mTSe1, long mTSs2, long mTSe2)
        {
            DataSet mDS = new DataSet();
            if ((object)mChID != DBNull.Value & mChID != null & mChID != "")
            {
                SqlConnection mConn = new SqlConnection();
                SqlCommand mCmd = new SqlCommand();
                SqlDataAdapter oAdapt = new SqlDataAdapter();
                try
                {

                    mConn.ConnectionString = oUser.mConnectString;
                    mConn.Open();

                    mCmd.CommandText = "prcDPB_SoldOutTimeLimit_TS_breaks";
                    mCmd.CommandType = CommandType.StoredProcedure;
                    mCmd.Connection = mConn;
                    mCmd.CommandTimeout = oUser.ConnectionTimeout;

                    SqlParameter prmch_ID = mCmd.Parameters.Add("@m_ch_ID", SqlDbType.VarChar);
                    prmch_ID.Direction = ParameterDirection.Input;
                    prmch_ID.Value = mChID;

                    SqlParameter prmdateFrom = mCmd.Parameters.Add("@m_dateFrom", SqlDbType.BigInt);
                    prmdateFrom.Direction = ParameterDirection.Input;
                    prmdateFrom.Value = mDateFrom;

                    SqlParameter prmdateTo = mCmd.Parameters.Add("@m_dateTo", SqlDbType.BigInt);
                    prmdateTo.Direction = ParameterDirection.Input;
                    prmdateTo.Value = mDateTo;

                    SqlParameter prmmTSs1 = mCmd.Parameters.Add("@mTSs1", SqlDbType.BigInt);
                    prmmTSs1.Direction = ParameterDirection.Input;
                    prmmTSs1.Value = mTSs1;

                    SqlParameter prmmTSe1 = mCmd.Parameters.Add("@mTSe1", SqlDbType.BigInt);
                    prmmTSe1.Direction = ParameterDirection.Input;
                    prmmTSe1.Value = mTSe1;

                    SqlParameter prmmTSs2 = mCmd.Parameters.Add("@mTSs2", SqlDbType.BigInt);
                    prmmTSs2.Direction = ParameterDirection.Input;
                    prmmTSs2.Value = mTSs2;

                    SqlParameter prmmTSe2 = mCmd.Parameters.Add("@mTSe2", SqlDbType.BigInt);
                    prmmTSe2.Direction = ParameterDirection.Input;
                    prmmTSe2.Value = mTSe2;

                    oAdapt.SelectCommand = mCmd;

                    // Unlike GetTLfrmBr, mDS is not disposed in the finally block because it is
                    // the return value.
                    oAdapt.Fill(mDS);

                    mConn.Close();
                }
                catch (SqlException)
                {
                    mDS = null;
                }

                finally
                {

                    oAdapt.Dispose();
                    mCmd.Dispose();
                    mConn.Dispose();
                }

            }
            else
            {
                mDS = null;
            }
            return mDS;
        }

        /// <summary>
        /// Returns the SoldOutPercent setting as a decimal, or 20 when the setting cannot be read
        /// or is empty. Convert.ToDecimal parses with the current culture, and a value it cannot
        /// parse throws FormatException, which is not caught here and escapes from the constructor.
        /// </summary>
        private decimal GetSoldOutPercent()
        {
            decimal mSoldOut = 20m;
            string mValoare = "";
            mValoare = "";
            if (LayoutRead("SoldOutPercent", "SoldOutPercent", "", ref mValoare) == true)
            {
                if (mValoare != "")
                {
                    mSoldOut = Convert.ToDecimal(mValoare);

                }
                else
                {
                    mSoldOut = 20;
                }

            }
            else
            {
                mSoldOut = 20;
            }

            return mSoldOut;
        }

        /// <summary>
        /// Reads one layout setting by area, setting name and user, writes its valoare column to
        /// mValoare and returns true. It returns false when there is no user, when the connection
        /// string fails the check below or when no row comes back. Early returns inside try still
        /// pass through finally, so the objects are disposed on every path.
        /// </summary>
        private bool LayoutRead(string mAria, string mSetare, string mUserID, ref string mValoare)
        {
            bool mReturn;
            SqlConnection mConn = new SqlConnection();
            SqlCommand mCmd = new SqlCommand();
            DataSet mDS = new DataSet();
            SqlDataAdapter oAdapt = new SqlDataAdapter();
            try
            {

                if (oUser == null)
                {
                    return false;
                }
                // Server, catalog, user and password must each appear somewhere in the lowercased
                // string; e.g. a string using integrated security with no password entry returns
                // false, and the sold-out percentage then falls back to 20.
                if (oUser.mConnectString.ToLower().IndexOf("server") == -1 | oUser.mConnectString.ToLower().IndexOf("catalog") == -1 | oUser.mConnectString.ToLower().IndexOf("user") == -1 | oUser.mConnectString.ToLower().IndexOf("password") == -1)
                {
                    return false;
                }

                mConn.ConnectionString = oUser.mConnectString;
                mConn.Open();

                mCmd.CommandText = "prcLayoutSettings_Read";
                mCmd.CommandType = CommandType.StoredProcedure;
                mCmd.Connection = mConn;
                mCmd.CommandTimeout = oUser.ConnectionTimeout;

                SqlParameter prmAria = mCmd.Parameters.Add("@aria", SqlDbType.VarChar);
                prmAria.Direction = ParameterDirection.Input;
                prmAria.Value = mAria;

                SqlParameter prmSetare = mCmd.Parameters.Add("@setare", SqlDbType.VarChar);
                prmSetare.Direction = ParameterDirection.Input;
                prmSetare.Value = mSetare;

                SqlParameter prmmUser = mCmd.Parameters.Add("@user", SqlDbType.VarChar);
                prmmUser.Direction = ParameterDirection.Input;
                prmmUser.Value = mUserID;

                oAdapt.SelectCommand = mCmd;

                oAdapt.Fill(mDS);

                if ((object)mDS != DBNull.Value && mDS != null && mDS.Tables.Count > 0 && mDS.Tables[0].Rows.Count > 0)
                {
                    // Only the first row's value is used when several rows come back.
                    mValoare = Conversions.ToString(mDS.Tables[0].Rows[0]["valoare"]);
                    mReturn = true;
                }
                else
                {
                    return false;
                }

                mConn.Close();
            }
            catch (Exception)
            {
                mReturn = false;
                // On any error a message box is shown. This blocks the
                // caller until it is dismissed.
                Interaction.MsgBox("The layout setting could not be read.", MsgBoxStyle.OkOnly, null);
            }

            finally
            {

                oAdapt.Dispose();
                mCmd.Dispose();
                mConn.Dispose();
                mDS.Dispose();
            }

            return mReturn;
        }
    }
}
