-- @Status 0: active campaigns; 1: disabled ones; of company @cy_id when it is given. fExtra is the campaign code.
SELECT cmp_id AS fID, cmp_name AS fName, cmp_status AS fStatus, cmp_defa AS fDefa, cmp_cui AS fExtra
FROM tblCampaigns
WHERE ((@Status = 0 AND cmp_status = 0) OR (@Status <> 0 AND cmp_status <> 0))
  AND (@cy_id IS NULL OR cmp_cy_id = @cy_id)
ORDER BY cmp_name;
