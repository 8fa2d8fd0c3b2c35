/*
 * Describes a channel by ID, name, status, color, date range and a link ID, and obChIdNameAndDate
 * pairs such a channel with a date and an ID string. The four constructors fill different subsets,
 * and any field a constructor skips keeps its initializer value.
 */
namespace LibEnms
{
    public class obChIdName
    {
        private string _chID = "";

        public string chID
        {
            get { return _chID; }
            set { _chID = value; }
        }
        private string _chName = "";

        public string chName
        {
            get { return _chName; }
            set { _chName = value; }
        }
        private int _chStatus = 0;

        public int chStatus
        {
            get { return _chStatus; }
            set { _chStatus = value; }
        }


        /// <summary>
        /// The value -1 remains when the constructor that takes a color is not used.
        /// </summary>
        private int _chColor = -1;

        public int chColor
        {
            get { return _chColor; }
            set { _chColor = value; }
        }

        /// <summary>
        /// The date range stays 0 to 0 unless the five-argument constructor or the setters provide
        /// it.
        /// </summary>
        private long _dateStart = 0;

        public long DateStart
        {
            get { return _dateStart; }
            set { _dateStart = value; }
        }

        private long _dateEnd = 0;

        public long DateEnd
        {
            get { return _dateEnd; }
            set { _dateEnd = value; }
        }
        /// <summary>
        /// No constructor sets this; it is assigned only through the property.
        /// </summary>
        private int _ch_MyTSp_link_id = 0;

        public int ch_MyTSp_link_id
        {
            get { return _ch_MyTSp_link_id; }
            set { _ch_MyTSp_link_id = value; }
        }


        public obChIdName(string mchID, string mchName, int mchStatus, int mchColor)
        {
            chID = mchID;
            chName = mchName;
            chStatus = mchStatus;
            chColor = mchColor;
        }
        public obChIdName(string mchID, string mchName, int mchStatus)
        {
            chID = mchID;
            chName = mchName;
            chStatus = mchStatus;
        }
        public obChIdName(string mchID, string mchName, int mchStatus, long mDateStart, long mDateEnd)
        {
            chID = mchID;
            chName = mchName;
            chStatus = mchStatus;
            DateStart = mDateStart;
            DateEnd = mDateEnd;
        }
        /// <summary>
        /// Sets status to 0 explicitly, the same value as its default.
        /// </summary>
        public obChIdName(string mchID, string mchName)
        {
            chID = mchID;
            chName = mchName;
            chStatus = 0;
        }
    }

    public class obChIdNameAndDate
    {
        public obChIdName obCh;
        public long mDate;
        public string mDPIIDtolock;
        /// <summary>
        /// obCh holds a reference to the passed obChIdName, so later changes to that channel object
        /// are seen through this pair.
        /// </summary>
        public obChIdNameAndDate(obChIdName _obCh,  long _mDate, string _mDPIIDtolock)
        {
            obCh = _obCh;
            mDate = _mDate;
            mDPIIDtolock = _mDPIIDtolock;
        }
      
    }
}
