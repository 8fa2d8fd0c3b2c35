-- The station's day index of a channel (@m_ch_ID) between two days given as DateTime ticks: status,
-- freeze time, the day as a date (DPdate) and the channel's MyTSp link.
SELECT d.dpi_ch_ID AS cm_ch_ID, d.dpi_date, d.dpi_webTSstatus, d.dpi_webTSfreezedDateTime,
       datetime((d.dpi_date - 621355968000000000) / 10000000, 'unixepoch') AS DPdate,
       IFNULL(c.ch_MyTSp_link_id, 0) AS ch_MyTSp_link_id
FROM tblWebTS_DayIndex d JOIN tblChannels c ON CAST(c.ch_ID AS TEXT) = d.dpi_ch_ID
WHERE d.dpi_ch_ID = @m_ch_ID AND d.dpi_date BETWEEN @m_dateStart AND @m_dateEnd
ORDER BY d.dpi_date;
