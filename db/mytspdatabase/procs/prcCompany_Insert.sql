-- A new company (obCompany); a name already there is refused by IX_Companies_name (error 2601).
INSERT INTO Companies (cy_name, cy_status, cy_defa, cy_shallow, cy_cr_date, cy_md_date)
VALUES (@m_cy_name, ifnull(@m_cy_status, 0), ifnull(@m_cy_defa, 0), ifnull(@m_cy_shallow, 0), getdate(), getdate());
SELECT changes() AS "@o_recordsAffected", last_insert_rowid() AS "@New_ID";
