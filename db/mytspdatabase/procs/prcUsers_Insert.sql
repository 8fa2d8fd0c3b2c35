-- Registration: a new user waits for approval (status 0). @Result 1 = registered, 0 = login exists.
INSERT INTO sys_Users (u_login, u_password, u_first_name, u_last_name, u_phone, u_role, u_status, u_cy_id, u_cy_reg)
SELECT @u_login, @u_password, @u_first_name, @u_last_name, @u_phone, 4, 0, @u_cy_reg_id, @u_cy_reg
WHERE NOT EXISTS (SELECT 1 FROM sys_Users WHERE u_login = @u_login);
SELECT changes() AS "@Result", 1 AS "@NeedCallAdmin";
