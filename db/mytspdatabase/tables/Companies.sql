CREATE TABLE Companies (
    cy_id int IDENTITY(1,1) PRIMARY KEY,
    cy_name nvarchar(200) NOT NULL,
    cy_status int NOT NULL DEFAULT 0,
    cy_defa bit NOT NULL DEFAULT 0,
    cy_shallow int NOT NULL DEFAULT 0,
    cy_cr_date datetime DEFAULT (getdate()),
    cy_md_date datetime DEFAULT (getdate())
);
CREATE UNIQUE INDEX IX_Companies_name ON Companies (cy_name);
