-- A new install: one company, the administrator (login admin, password Admin#2024, stored as the
-- program stores it: SHA-512 hex of the password), roles, statuses, policy, settings, local API roots.
INSERT INTO Companies (cy_id, cy_name, cy_status, cy_defa, cy_shallow) VALUES (1, 'MyTSp Demo Company', 0, 1, 0);
-- Roles as the program uses them: 1 the read-only role non-active users get, 2 the administrator who may work for
-- any agency (UserRoles.Admin), 3 the administrator of one company, 4 a user, 5 deleted.
INSERT INTO sys_Roles (r_id, r_name) VALUES (1, 'Collaborator (read only)'), (2, 'Administrator'), (3, 'Company administrator'), (4, 'User'), (5, 'Deleted');
INSERT INTO sys_UserStatus (stat_id, stat_title) VALUES (1, 'Active'), (0, 'Pending approval'), (-1, 'Rejected'), (-3, 'Locked'), (-4, 'Disabled');
INSERT INTO sys_Users (u_login, u_password, u_first_name, u_last_name, u_role, u_status, u_cy_id)
    VALUES ('admin', 'C169C59E48E6ECB049428BA49055D1218D46BA3F6FD6CFD4D8C78E1C8C277435605CBC1DD859F927EE7277090DC8F66D5F0B12F7D3F8ED2DC7E6D513021FBC70', 'System', 'Administrator', 2, 1, 1);
INSERT INTO sys_PasswordPolicy (pp_minlength, pp_lower, pp_upper, pp_digit, pp_changedays, pp_nrhist, pp_sirNot, pp_locktimes)
    VALUES (8, 1, 1, 1, 90, 3, '''', 5);
INSERT INTO sys_dbVersion (dbinf_ver, dbinf_L, dbinf_S, dbinf_K) VALUES ('1.0', 'MyTSp', '', '');
INSERT INTO sys_Setings (set_K, set_useOnlineUpdate, set_updDirAdmin, set_AD, set_ADpath) VALUES ('', 0, '', '', '');
INSERT INTO sys_dbInterf (itf_name, itf_on) VALUES ('MyTSp', 1), ('MyTSapi', 1);
INSERT INTO sys_dbInterfSettings (itfs_itf_name, itfs_camp, itfs_camptype, itfs_campvalue, itfs_campencrypt) VALUES
    ('MyTSp', 'apiRoot', 0, 'http://127.0.0.1:18080', 0),
    ('MyTSapi', 'apiRoot', 0, 'http://127.0.0.1:18080', 0);
