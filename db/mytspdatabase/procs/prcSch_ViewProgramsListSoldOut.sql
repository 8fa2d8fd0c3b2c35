-- The programs of a channel (@m_chID) between two days given as DateTime ticks, with their time limit,
-- the time sold and what is left (delta, seconds), times of day as frames and as hh:mm.
SELECT p.cy_MyTSp_link_id, p.cy_ID, IFNULL(c.ch_MyTSp_link_id, 0) AS ch_MyTSp_link_id, p.dpp_ch_ID AS ch_ID,
       datetime((p.dpp_date - 621355968000000000) / 10000000, 'unixepoch') AS dpp_date, p.dpp_prog,
       printf('%02d:%02d', p.dpp_hmin / 90000, p.dpp_hmin / 1500 % 60) AS dpphmin, p.dpp_hmin,
       printf('%02d:%02d', p.dpp_hmax / 90000, p.dpp_hmax / 1500 % 60) AS dpphmax, p.dpp_hmax,
       p.dpp_ID, c.ch_name, p.dpp_ispremium, p.dpp_ispremiumvalue, p.dpb_timelimit, p.cm_splg,
       p.dpb_timelimit - p.cm_splg AS delta,
       printf('%02d:00', p.dpp_hmin / 90000) AS TimebandS, printf('%02d:00', p.dpp_hmax / 90000) AS TimebandE, p.Timeband
FROM tblWebTS_Programs p JOIN tblChannels c ON CAST(c.ch_ID AS TEXT) = p.dpp_ch_ID
WHERE p.dpp_ch_ID = @m_chID AND p.dpp_date BETWEEN @m_DateStart AND @m_DateEnd
ORDER BY p.dpp_date, p.dpp_hmin;
