-- Seed rows of the web API stand-in's tables (see tables/webapi.sql).
-- 009 frmUserChangesNotification reads this template by name and fills {{vernr}} and {{ver}}.
INSERT INTO sys_EmailTemplates (emt_id, emt_name, emt_subject, emt_variabiles, emt_body) VALUES (1, 'User changes notification', 'MyTSp version {{vernr}}', '{{vernr}}, {{ver}}', '<p>What is new in MyTSp {{vernr}}:</p>{{ver}}');
