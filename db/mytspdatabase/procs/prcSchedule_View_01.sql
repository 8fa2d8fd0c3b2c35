-- 009 frmScheduleStatistics: the spots of one channel (@ch_id) on one day (@cm_date, DateTime ticks)
-- for an agency (@cy_id; 0 = every agency), narrowed to a client alias (@cln_ID), advertiser
-- (@ct_cl_ID) and campaign (@ct_pr_ID) where these are given (empty = all).
SELECT s.sch_ID, s.cm_ID, s.cy_id, s.ch_id, IFNULL(c.ch_name, s.ch_name) AS ch_name, m.m_name, s.cm_date, s.MPdate,
       s.ag_name, s.cl_name, s.pr_name, s.cln_ID, s.cln_name, s.MPspname, s.MPsplg, s.InOut, s.Timeband, s.Timeslot,
       s.DPtimeslot, s.DPprogramul, s.DPbreak, s.DPbrhour, s.cmasrunh, s.cm_asrunh, s.cm_rtg, s.cm_grp,
       s.typ_name, s.ar_pib, s.ar_spib, s.Price, s.Currency, s.cm_ct_ID, s.ct_cl_ID, s.ct_pr_ID
FROM tblSchedule s LEFT JOIN tblChannels c ON c.ch_ID = s.ch_id LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE s.ch_id = @ch_id AND s.cm_date = @cm_date
  AND (IFNULL(@cy_id, 0) = 0 OR s.cy_id = @cy_id)
  AND (IFNULL(@cln_ID, '') = '' OR s.cln_ID = @cln_ID)
  AND (IFNULL(@ct_cl_ID, '') = '' OR s.ct_cl_ID = @ct_cl_ID)
  AND (IFNULL(@ct_pr_ID, '') = '' OR s.ct_pr_ID = @ct_pr_ID)
ORDER BY s.DPbrhour, s.sch_ID;
