-- 008_LibP: rights areas, a role and two users, their channels and salesperson, the company, and the
-- directory (slapd, scripts/slapd.sh) that users with dbu_auth 2 or 3 log in against.
-- ana / Ana#2024 (system administrator, all channels, database or directory password),
-- dan / Dan#2024 (user of role "sales", two channels, database password only).
UPDATE sys_Setings SET set_AD = 'LDAP://127.0.0.1:3890/dc=mytsp,dc=local', set_ADpath = 'LDAP://127.0.0.1:3890/ou=users,dc=mytsp,dc=local';
INSERT INTO sys_dbRights (dbr_name, dbr_ord, dbr_12) VALUES ('Users', 1, 0), ('Schedule', 2, 1), ('Reports', 3, 0);
INSERT INTO tblChannels (ch_name, ch_status) VALUES ('TV One', 0), ('TV Two', 0);
INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_isrole, dbu_isuser, dbu_acc, dbu_acc2, dbu_channels, dbu_auth, dbu_phased)
    VALUES ('role-sales', 'sales', 'Sales role', 1, 0, '000032802187', '000021870000', 1, 1, 1);
INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_Unume, dbu_passw, dbu_isuser, dbu_acc, dbu_acc2, dbu_channels, dbu_auth)
    VALUES ('usr-ana', 'ana', 'Ana Pop', 'Ana Pop', '27325C7035A8A698405DAEF19DB1BCEC0D31F532F1B51B9B91D4286A68E24A6E106C74E867A986B1D00B72CE9D67FBEC09B2771D94F51FE918BF3117F02BA9A0', 2, '328032803280', '328032803280', 0, 3);
INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_Unume, dbu_passw, dbu_isuser, dbu_acc, dbu_acc2, dbu_channels, dbu_auth, dbu_pID)
    VALUES ('usr-dan', 'dan', 'Dan Ionescu', 'Dan Ionescu', 'CE3A2AA1E2021EC416A3B997B18A6B0AEB3E33B3B7A13B8509286E7E8F08717443DB497A66DECBD10B1E9BD5A89C0F76B44E5B2C4D51C32375444516B1234EAC', 1, '291665600000', '218721870000', 1, 1, 'role-sales');
INSERT INTO sys_dbUsersCh (uc_dbu_ID, uc_ch_ID, uc_12) SELECT 'usr-dan', ch_ID, CASE ch_name WHEN 'TV One' THEN 1 ELSE 2 END FROM tblChannels WHERE ch_name IN ('TV One', 'TV Two');
INSERT INTO tblSalesPers (sp_ID, sp_name, sp_email, sp_dbu_ID) VALUES ('sp-dan', 'Dan Ionescu', 'dan@company.example', 'usr-dan');
INSERT INTO tblCompany (cy_name, cy_status) VALUES ('MyTSp Demo Company', 0);
