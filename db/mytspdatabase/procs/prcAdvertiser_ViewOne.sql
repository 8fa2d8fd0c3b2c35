-- One advertiser for obAdvertiser.
SELECT adv_id, adv_cy_id, adv_name, adv_cui, adv_link_id, adv_status, adv_cr_date, adv_md_date FROM tblAdvertisers WHERE adv_id = @m_ID;
