-- @Status 0: active advertisers; 1: disabled ones; of company @cy_id when it is given. fExtra is the fiscal code.
SELECT adv_id AS fID, adv_name AS fName, adv_status AS fStatus, adv_defa AS fDefa, adv_cui AS fExtra
FROM tblAdvertisers
WHERE ((@Status = 0 AND adv_status = 0) OR (@Status <> 0 AND adv_status <> 0))
  AND (@cy_id IS NULL OR adv_cy_id = @cy_id)
ORDER BY adv_name;
