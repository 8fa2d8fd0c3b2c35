-- Writes obAdvertiser's fields to advertiser @m_ID (a name the agency has already fails with 2601,
-- the unique index on agency and name).
UPDATE tblAdvertisers SET adv_cy_id = @m_adv_cy_id, adv_name = trim(@m_adv_name), adv_cui = @m_adv_cui, adv_link_id = @m_adv_link_id,
       adv_status = @m_adv_status, adv_md_date = getdate()
WHERE adv_id = @m_ID;
SELECT changes() AS "@o_recordsAffected";
