-- 009 frmScheduleMediaPlans (table "byDay", as dsByDay): per media plan (cm_ct_ID) and day, the
-- spots, GRPs, spots in / out of their timeband and aired / not aired (cm_asrunh 0 = not aired);
-- @cy_id 0 = every agency, @mYM 'All' = every month.
SELECT s.cm_ct_ID, MIN(s.MPdate) AS MPdate, COUNT(*) AS Cnt, CAST(IFNULL(SUM(s.cm_grp), 0) AS decimal) AS GRPs,
       SUM(CASE WHEN UPPER(s.InOut) = 'IN' THEN 1 ELSE 0 END) AS [In],
       SUM(CASE WHEN UPPER(s.InOut) = 'OUT' THEN 1 ELSE 0 END) AS [Out],
       SUM(CASE WHEN IFNULL(s.cm_asrunh, 0) <> 0 THEN 1 ELSE 0 END) AS Aired,
       SUM(CASE WHEN IFNULL(s.cm_asrunh, 0) = 0 THEN 1 ELSE 0 END) AS NotAired
FROM tblSchedule s
WHERE (IFNULL(@cy_id, 0) = 0 OR s.cy_id = @cy_id)
  AND (IFNULL(@mYM, 'All') = 'All' OR s.mpMonthYear = @mYM)
GROUP BY s.cm_ct_ID, s.cm_date
ORDER BY s.cm_ct_ID, s.cm_date;
