-- One company for obCompany.
SELECT cy_id, cy_name, cy_cr_date, cy_md_date, cy_status, cy_defa, cy_shallow FROM Companies WHERE cy_id = @m_ID;
