-- 009 ucScheduleChannelsDates: the channel-days before @cm_date (today's ticks), for the calendar of older days.
SELECT c.ch_ID AS ch_id, c.ch_name, c.ch_m_id, m.m_name, d.di_dateticks AS cm_date,
       datetime((d.di_dateticks - 621355968000000000) / 10000000, 'unixepoch') AS MPdate, d.di_status
FROM tblDaysStatus d JOIN tblChannels c ON c.ch_ID = d.di_ch_id LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE d.di_dateticks < @cm_date
ORDER BY m.m_name, c.ch_name, d.di_dateticks DESC;
