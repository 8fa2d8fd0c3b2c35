-- A channel-day with breaks in both sold-out time bands (001 clsSoldoutSettings: 6-18 h and 18-24 h)
-- and one before them: channel 90 "Demo TV" on 2026-01-15 (ticks 639040320000000000); hours in
-- frames (25 a second). Band 1 holds 12000 frames of limits, band 2 13500. The SoldOutPercent layout
-- setting (all users) gives the share of a band that may be sold out.
INSERT INTO tblChannels (ch_ID, ch_name, ch_status, ch_defa) VALUES (90, 'Demo TV', 0, 0);
INSERT INTO tblDPbreaks (dpb_ch_ID, dpb_date, dpb_hour, dpb_cod, dpb_timelimit) VALUES
    (90, 639040320000000000, 180000, 'B0200', 1500),
    (90, 639040320000000000, 630000, 'B0700', 4500),
    (90, 639040320000000000, 1080000, 'B1200', 4500),
    (90, 639040320000000000, 1575000, 'B1730', 3000),
    (90, 639040320000000000, 1710000, 'B1900', 6000),
    (90, 639040320000000000, 1890000, 'B2100', 7500);
INSERT INTO sys_LayoutSettings (aria, setare, [user], valoare) VALUES ('SoldOutPercent', 'SoldOutPercent', '', '20');
