-- Tables of the web API stand-in (stubs/WebApi) that no other file of db/ defines.
-- E-mail templates (003 forEmails Email/Templates routes); {{name}} marks a variable in subject and body.
CREATE TABLE sys_EmailTemplates (
    emt_id int NOT NULL PRIMARY KEY,
    emt_name nvarchar(100) NOT NULL,
    emt_subject nvarchar(200) NOT NULL,
    emt_variabiles nvarchar(500) NOT NULL,
    emt_body nvarchar(4000) NOT NULL
);
