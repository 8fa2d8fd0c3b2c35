-- 001 clsSoldoutSettings.GetTLfrmBrBreaks: each break of the channel from @m_dateFrom to @m_dateTo
-- (day ticks, both included) that starts in time band 1 [@mTSs1, @mTSe1) or 2 [@mTSs2, @mTSe2)
-- (frames from midnight), with its sold-out time limit and its band.
SELECT dpb_ID, dpb_ch_ID, dpb_date, dpb_hour, dpb_cod, dpb_timelimit,
       CASE WHEN dpb_hour >= @mTSs1 AND dpb_hour < @mTSe1 THEN 1 ELSE 2 END AS timeband
FROM tblDPbreaks
WHERE dpb_ch_ID = @m_ch_ID AND dpb_date BETWEEN @m_dateFrom AND @m_dateTo
  AND ((dpb_hour >= @mTSs1 AND dpb_hour < @mTSe1) OR (dpb_hour >= @mTSs2 AND dpb_hour < @mTSe2))
ORDER BY dpb_date, dpb_hour;
