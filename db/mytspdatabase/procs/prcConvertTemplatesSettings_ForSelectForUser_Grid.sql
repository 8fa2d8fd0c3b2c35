-- @Status 0: active templates; 1: disabled ones; those user @u_id made and the public ones.
-- fExtra is the template type, fOwner the login of its author.
SELECT t.ctgl_ID AS fID, t.ctgl_name AS fName, t.ctgl_Status AS fStatus, t.ctgl_Defa AS fDefa, t.ctgl_type AS fExtra,
       t.ctgl_image, t.ctgl_Public AS ctgl_public, u.u_login AS fOwner
FROM ConvertTemplatesSettings t LEFT JOIN sys_Users u ON u.u_id = t.ctgl_created_u_id
WHERE ((@Status = 0 AND t.ctgl_Status = 0) OR (@Status <> 0 AND t.ctgl_Status <> 0))
  AND (t.ctgl_created_u_id = @u_id OR t.ctgl_Public = 1)
ORDER BY t.ctgl_name;
