-- Names are unique among media groups and among channels: a second one with the same name is refused with
-- SQL Server's duplicate-key error 2601, which obMedia / obChannels answer with "Allready in Database!".
CREATE UNIQUE INDEX IX_tblMedia_name ON tblMedia (m_name);
CREATE UNIQUE INDEX IX_tblChannels_name ON tblChannels (ch_name);
