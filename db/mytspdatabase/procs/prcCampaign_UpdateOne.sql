-- Writes obCampaign's fields to campaign @m_ID (a name the agency has already fails with 2601,
-- the unique index on agency and name).
UPDATE tblCampaigns SET cmp_cy_id = @m_cmp_cy_id, cmp_name = trim(@m_cmp_name), cmp_cui = @m_cmp_cui, cmp_link_id = @m_cmp_link_id,
       cmp_status = @m_cmp_status, cmp_md_date = getdate()
WHERE cmp_id = @m_ID;
SELECT changes() AS "@o_recordsAffected";
