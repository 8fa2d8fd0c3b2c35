-- Station data for 003's clsMyTSP_push (examples/DBConnector.Example pushes it): this database's
-- "MyTSp" interface id (UniqueID, the prefix of the ids the push sends) and its price flag, the
-- channels TV One and TV Two linked to themselves in MyTSp, and for each of them (its own contract),
-- from today on for three days, two spots a day (agency = company 1; timebands EPT at 20:00, PT at
-- 21:00), the day open (status 2) till a week ahead, a deal premium and a program with its sold time.
INSERT INTO sys_dbInterfSettings (itfs_itf_name, itfs_camp, itfs_camptype, itfs_campvalue, itfs_campencrypt) VALUES
    ('MyTSp', 'UniqueID', 0, '7', 0),
    ('MyTSp', 'WithPrice', 0, '1', 0);
INSERT INTO tblMedia (m_name, m_status) VALUES ('Station TV', 0);
UPDATE tblChannels SET ch_MyTSp_link_id = ch_ID, ch_link_id = '7|' || ch_ID, ch_m_id = IFNULL(ch_m_id, (SELECT m_id FROM tblMedia WHERE m_name = 'Station TV'))
WHERE ch_name IN ('TV One', 'TV Two');
CREATE TEMP TABLE seed_days AS
WITH RECURSIVE n(i) AS (SELECT 0 UNION ALL SELECT i + 1 FROM n WHERE i < 2)
SELECT CAST(c.ch_ID AS TEXT) AS ch, c.ch_name AS name, n.i AS i,
       CAST(strftime('%s', date('now', '+' || n.i || ' day')) AS INTEGER) * 10000000 + 621355968000000000 AS ticks
FROM tblChannels c, n WHERE c.ch_name IN ('TV One', 'TV Two');
INSERT INTO tblWebTS_Spots (cm_ID, cm_ch_ID, cm_date, cm_hmin, cm_hmax, dpp_hmin, dpp_hmax, dpb_hour, dpb_date,
    cm_asrunh, cm_asrunhe, cy_MyTSp_link_id, ClientAlias, ag_name, cl_name, pr_name, MPspname, MPsplg,
    DPprogramul, DPbreak, MPprogramul, MPbreak, cm_ct_nr, cm_ct_ID, ct_cl_ID, ct_ag_ID, ct_pr_ID, typ_name, typ_short,
    InOut, Timeband, Price, Currency, as_code, cm_md_date)
SELECT 'S' || ch || '-' || i || '-' || k, ch, ticks, h, h + 1500 * 30, h - 9000, h + 90000, h, ticks,
    h, h + 25 * (20 + 10 * k), 1, '11|Demo client', 'Demo agency', 'Demo client', 'Demo product', 'Spot ' || k, 20 + 10 * k,
    'News', 'B' || k, 'News', 'B' || k, 100 + k, 'CT' || ch, 'CL11', 'AG1', 'PR1', 'Commercial', 'C',
    'IN', CASE k WHEN 1 THEN 'EPT' ELSE 'PT' END, 500 + 100 * k, 'EUR', 'A' || k, datetime('now')
FROM seed_days, (SELECT 1 AS k, 20 * 90000 AS h UNION ALL SELECT 2, 21 * 90000);
INSERT INTO tblWebTS_DayIndex (dpi_ch_ID, dpi_date, dpi_webTSstatus, dpi_webTSfreezedDateTime)
SELECT ch, ticks, 2, datetime('now', '+7 day') FROM seed_days;
INSERT INTO tblWebTS_DealPremium (dv_ID, dv_de_ID, de_ch_ID, de_cy_ID, cy_MyTSp_link_id, dv_date, dv_v1, dv_value1)
SELECT 'DV' || ch || '-' || i, 'DE1', ch, '1', 1, ticks, 10, 50 FROM seed_days;
INSERT INTO tblWebTS_Programs (dpp_ID, dpp_ch_ID, dpp_date, cy_ID, cy_MyTSp_link_id, dpp_prog, dpp_hmin, dpp_hmax, dpb_timelimit, cm_splg, Timeband)
SELECT 'P' || ch || '-' || i, ch, ticks, '1', 1, 'News', 20 * 90000, 21 * 90000, 720, 60, 'EPT' FROM seed_days;
DROP TABLE seed_days;
