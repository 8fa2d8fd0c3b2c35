-- The breaks of a channel's day program (DPB) with the sold-out time limit of each: how much of the
-- break sales may fill (001 clsSoldoutSettings). dpb_date = the day as DateTime ticks; dpb_hour = the
-- break's start in frames from midnight (25 a second); dpb_timelimit in frames.
CREATE TABLE tblDPbreaks (
    dpb_ID int IDENTITY(1,1) PRIMARY KEY,
    dpb_ch_ID int NOT NULL,
    dpb_date bigint NOT NULL,
    dpb_hour bigint NOT NULL,
    dpb_cod varchar(50) NULL,
    dpb_timelimit int NOT NULL DEFAULT 0
);
CREATE INDEX ix_tblDPbreaks_ch_date ON tblDPbreaks (dpb_ch_ID, dpb_date);
