-- 008 CUser.FillActualChannelsRights: a fresh ##C_<dbu_ID> table of the user's channels (uch_acc is then set
-- per channel by the caller); @Recc is the count of channels.
SELECT (SELECT count(*) FROM tblChannels) AS "@Recc",
       'DROP TABLE IF EXISTS "##C_' || replace(@m_dbuID, '"', '""') || '"; CREATE TABLE "##C_' || replace(@m_dbuID, '"', '""') ||
       '" (uch_ch_ID int, uch_acc int DEFAULT 0); INSERT INTO "##C_' || replace(@m_dbuID, '"', '""') || '" (uch_ch_ID) SELECT ch_ID FROM tblChannels' AS "@@exec";
