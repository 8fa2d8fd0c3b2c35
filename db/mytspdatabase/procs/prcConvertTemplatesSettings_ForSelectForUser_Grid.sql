-- @Status 0: active templates; 1: disabled ones; those user @u_id made, the Public Everybody ones (ctgl_Public 2)
-- and the Public Agency ones (1) of authors in the user's company.
-- fExtra is the template type, fOwner 1 for the templates the user made, else 0.
SELECT t.ctgl_ID AS fID, t.ctgl_name AS fName, t.ctgl_Status AS fStatus, t.ctgl_Defa AS fDefa, t.ctgl_type AS fExtra,
       t.ctgl_image, t.ctgl_Public AS ctgl_public, CASE WHEN t.ctgl_created_u_id = @u_id THEN 1 ELSE 0 END AS fOwner
FROM ConvertTemplatesSettings t LEFT JOIN sys_Users u ON u.u_id = t.ctgl_created_u_id
WHERE ((@Status = 0 AND t.ctgl_Status = 0) OR (@Status <> 0 AND t.ctgl_Status <> 0))
  AND (t.ctgl_created_u_id = @u_id OR t.ctgl_Public = 2
       OR (t.ctgl_Public = 1 AND u.u_cy_id = (SELECT me.u_cy_id FROM sys_Users me WHERE me.u_id = @u_id)))
ORDER BY t.ctgl_name;
