-- A new campaign of agency @m_cmp_cy_id. When the agency has one of that name already nothing is
-- written: @New_ID -1, @o_recordsAffected 0.
INSERT INTO tblCampaigns (cmp_cy_id, cmp_name, cmp_cui, cmp_link_id, cmp_status, cmp_cr_date, cmp_md_date)
SELECT @m_cmp_cy_id, trim(@m_cmp_name), @m_cmp_cui, @m_cmp_link_id, ifnull(@m_cmp_status, 0), getdate(), getdate()
WHERE NOT EXISTS (SELECT 1 FROM tblCampaigns WHERE cmp_cy_id = @m_cmp_cy_id AND cmp_name = trim(@m_cmp_name));
SELECT changes() AS "@o_recordsAffected", CASE WHEN changes() > 0 THEN last_insert_rowid() ELSE -1 END AS "@New_ID";
