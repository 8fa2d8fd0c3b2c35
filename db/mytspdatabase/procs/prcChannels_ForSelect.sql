-- @Status 0: active channels; 1: disabled ones. fExtra is the channel's media group.
SELECT c.ch_ID AS fID, c.ch_name AS fName, c.ch_status AS fStatus, c.ch_defa AS fDefa, m.m_name AS fExtra
FROM tblChannels c LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE (@Status = 0 AND c.ch_status = 0) OR (@Status <> 0 AND c.ch_status <> 0)
ORDER BY c.ch_name;
