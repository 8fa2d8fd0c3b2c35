-- 009 ucScheduleChannelsDates: the channel-days from @cm_date (today's ticks) on, with status and
-- freeze time (ticks turned into a date: ticks of 1970-01-01 = 621355968000000000).
SELECT c.ch_ID AS ch_id, c.ch_name, c.ch_m_id, m.m_name, d.di_dateticks AS cm_date,
       datetime((d.di_dateticks - 621355968000000000) / 10000000, 'unixepoch') AS MPdate,
       c.ch_ID || '_' || d.di_dateticks AS ch_id_cm_date, d.di_status,
       CASE WHEN d.di_freezedateticks > 0 THEN datetime((d.di_freezedateticks - 621355968000000000) / 10000000, 'unixepoch') END AS di_freezedate,
       d.di_freezedateticks
FROM tblDaysStatus d JOIN tblChannels c ON c.ch_ID = d.di_ch_id LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE d.di_dateticks >= @cm_date
ORDER BY d.di_dateticks, m.m_name, c.ch_name;
