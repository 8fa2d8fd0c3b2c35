-- Writes obMedia's fields to media group @m_ID; another group's name is refused by IX_tblMedia_name (error 2601).
UPDATE tblMedia SET m_name = @m_m_name, m_status = @m_m_status, m_md_date = getdate() WHERE m_id = @m_ID;
SELECT changes() AS "@o_recordsAffected";
