-- 009 frmScheduleMediaPlans (table "mediaplans"): one row per media plan (cm_ct_ID) of an agency
-- (@cy_id; 0 = every agency) in a month (@mYM; 'All' = every month): its media, channel, advertiser,
-- campaign, first and last day, spots, GRPs, spots in / out of their timeband, aired / not aired.
SELECT s.cm_ct_ID, MAX(s.cm_ct_nr) AS cm_ct_nr, MAX(s.mpMonthYear) AS mpMonthYear, MAX(m.m_name) AS m_name,
       MAX(IFNULL(c.ch_name, s.ch_name)) AS ch_name, MAX(s.ag_name) AS ag_name, MAX(s.cl_name) AS cl_name,
       MAX(s.pr_name) AS pr_name, MAX(s.tg_name) AS tg_name, MAX(s.cln_ID) AS AliasID, MAX(s.cln_name) AS cln_name,
       MIN(s.MPdate) AS MPdateMin, MAX(s.MPdate) AS MPdateMax, COUNT(*) AS Cnt,
       CAST(IFNULL(SUM(s.cm_grp), 0) AS decimal) AS GRP,
       SUM(CASE WHEN UPPER(s.InOut) = 'IN' THEN 1 ELSE 0 END) AS [In],
       SUM(CASE WHEN UPPER(s.InOut) = 'OUT' THEN 1 ELSE 0 END) AS [Out],
       SUM(CASE WHEN IFNULL(s.cm_asrunh, 0) <> 0 THEN 1 ELSE 0 END) AS Aired,
       SUM(CASE WHEN IFNULL(s.cm_asrunh, 0) = 0 THEN 1 ELSE 0 END) AS NotAired
FROM tblSchedule s LEFT JOIN tblChannels c ON c.ch_ID = s.ch_id LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE (IFNULL(@cy_id, 0) = 0 OR s.cy_id = @cy_id)
  AND (IFNULL(@mYM, 'All') = 'All' OR s.mpMonthYear = @mYM)
GROUP BY s.cm_ct_ID
ORDER BY m_name, ch_name, cl_name, pr_name;
