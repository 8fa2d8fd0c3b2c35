-- A new advertiser of agency @m_adv_cy_id. When the agency has one of that name already nothing is
-- written: @New_ID -1, @o_recordsAffected 0.
INSERT INTO tblAdvertisers (adv_cy_id, adv_name, adv_cui, adv_link_id, adv_status, adv_cr_date, adv_md_date)
SELECT @m_adv_cy_id, trim(@m_adv_name), @m_adv_cui, @m_adv_link_id, ifnull(@m_adv_status, 0), getdate(), getdate()
WHERE NOT EXISTS (SELECT 1 FROM tblAdvertisers WHERE adv_cy_id = @m_adv_cy_id AND adv_name = trim(@m_adv_name));
SELECT changes() AS "@o_recordsAffected", CASE WHEN changes() > 0 THEN last_insert_rowid() ELSE -1 END AS "@New_ID";
