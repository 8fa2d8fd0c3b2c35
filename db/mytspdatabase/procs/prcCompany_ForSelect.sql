-- Companies for the selection controls: @Status 0 = active, 1 = disabled; @u_id = those the user may see
-- (all for administrators, role 2), @cy_id = one company.
SELECT cy_id AS fID, cy_name AS fName, cy_status AS fStatus, cy_defa AS fDefa
FROM Companies
WHERE cy_status = IFNULL(@Status, 0)
  AND (@cy_id IS NULL OR cy_id = @cy_id)
  AND (@u_id IS NULL OR EXISTS (SELECT 1 FROM sys_Users WHERE u_id = @u_id AND (u_role = 2 OR u_cy_id = cy_id)))
ORDER BY cy_name;
