-- The version this build carries (its assemblies have no version attributes: 0.0.0.0), so a new install
-- reports no update.
INSERT INTO SoftwareVersion (version_app, version_db) VALUES ('0.0.0.0', '1');
