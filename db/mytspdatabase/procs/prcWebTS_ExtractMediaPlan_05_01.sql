-- The station's spots of a channel (@m_chID) from the day of @m_dateStart to the day of @m_dateEnd, as
-- clsMyTSP_push sends them, with the channel's name and MyTSp link. cm_date is the day as DateTime ticks.
SELECT s.*, c.ch_name, IFNULL(c.ch_MyTSp_link_id, 0) AS ch_MyTSp_link_id
FROM tblWebTS_Spots s JOIN tblChannels c ON CAST(c.ch_ID AS TEXT) = s.cm_ch_ID
WHERE s.cm_ch_ID = @m_chID
  AND s.cm_date >= CAST(strftime('%s', date(@m_dateStart)) AS INTEGER) * 10000000 + 621355968000000000
  AND s.cm_date < CAST(strftime('%s', date(@m_dateEnd, '+1 day')) AS INTEGER) * 10000000 + 621355968000000000
ORDER BY s.cm_date, s.cm_hmin, s.cm_ID;
