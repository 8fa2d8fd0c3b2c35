-- One campaign for obCampaign.
SELECT cmp_id, cmp_cy_id, cmp_name, cmp_cui, cmp_link_id, cmp_status, cmp_cr_date, cmp_md_date FROM tblCampaigns WHERE cmp_id = @m_ID;
