-- A channel-day of the schedule and its status (003 DaysStatus_* routes; 009 ucScheduleChannelsDates):
-- di_dateticks = the day as DateTime ticks, di_status 0 closed, 1 view only, 2 open till
-- di_freezedateticks (DateTime ticks, 0 = none).
CREATE TABLE tblDaysStatus (
    di_ch_id int NOT NULL,
    di_dateticks bigint NOT NULL,
    di_status int NOT NULL DEFAULT 0,
    di_freezedateticks bigint NOT NULL DEFAULT 0,
    di_md_date datetime DEFAULT (getdate()),
    PRIMARY KEY (di_ch_id, di_dateticks)
);
