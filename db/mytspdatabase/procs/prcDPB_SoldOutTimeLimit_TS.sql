-- 001 clsSoldoutSettings.GetTLfrmBr: the sold-out time limit (frames) of the channel's breaks from
-- @m_dateFrom to @m_dateTo (day ticks, both included) that start in the time band [@mTSs, @mTSe)
-- (frames from midnight); NULL when there is no such break.
SELECT SUM(dpb_timelimit) AS dpb_timelimit
FROM tblDPbreaks
WHERE dpb_ch_ID = @m_ch_ID AND dpb_date BETWEEN @m_dateFrom AND @m_dateTo
  AND dpb_hour >= @mTSs AND dpb_hour < @mTSe;
