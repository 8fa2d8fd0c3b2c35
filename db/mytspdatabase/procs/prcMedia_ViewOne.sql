-- One media group for obMedia.
SELECT m_id, m_name, m_cr_date, m_md_date, m_status FROM tblMedia WHERE m_id = @m_ID;
