-- @Status 0: active media groups; 1: disabled ones.
SELECT m_id AS fID, m_name AS fName, m_status AS fStatus, m_defa AS fDefa
FROM tblMedia
WHERE (@Status = 0 AND m_status = 0) OR (@Status <> 0 AND m_status <> 0)
ORDER BY m_name;
