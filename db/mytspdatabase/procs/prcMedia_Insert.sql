-- A new media group (009 ucMedia); a name already there is refused by IX_tblMedia_name (error 2601).
INSERT INTO tblMedia (m_name, m_status, m_cr_date, m_md_date)
VALUES (@m_m_name, ifnull(@m_m_status, 0), getdate(), getdate());
SELECT changes() AS "@o_recordsAffected", last_insert_rowid() AS "@New_ID";
