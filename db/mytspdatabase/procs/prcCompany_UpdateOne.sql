-- Writes obCompany's fields to company @m_ID; another company's name is refused by IX_Companies_name (error 2601).
UPDATE Companies SET cy_name = @m_cy_name, cy_status = @m_cy_status, cy_defa = @m_cy_defa, cy_shallow = @m_cy_shallow, cy_md_date = getdate()
WHERE cy_id = @m_ID;
SELECT changes() AS "@o_recordsAffected";
