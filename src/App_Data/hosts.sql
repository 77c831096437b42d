-- The hosts tree's database: its schema and the default settings. Loading it again changes nothing.

CREATE TABLE IF NOT EXISTS "Hosts" (
    "HostID" serial PRIMARY KEY,
    "ParentHostID" integer NOT NULL DEFAULT 0,          -- 0 = top level
    "HostName" text NOT NULL DEFAULT '',
    "Title" text NOT NULL DEFAULT '',
    "Folder" boolean NOT NULL DEFAULT false,
    "SiteID" integer NOT NULL DEFAULT 0,
    "PropagatePermissions" boolean NOT NULL DEFAULT false,
    "Expanded" boolean NOT NULL DEFAULT false
);

-- The temporary folder: the same columns, searched when no host matches.
CREATE TABLE IF NOT EXISTS "HostsTemporaryFolder" (LIKE "Hosts" INCLUDING ALL);

CREATE TABLE IF NOT EXISTS "FeatureAccess" (
    "FeatureName" text NOT NULL DEFAULT '',
    "UserID" text NOT NULL DEFAULT '',
    "Allowed" boolean NOT NULL DEFAULT false
);

-- The values the sign-in stand-in (Session_Start) puts into each new session.
CREATE TABLE IF NOT EXISTS "Settings" (
    "Name" text PRIMARY KEY,
    "Value" text NOT NULL DEFAULT ''
);

INSERT INTO "Settings" ("Name", "Value") VALUES
    ('UserID', '1'),
    ('HostID', '0'),
    ('HostsLoadOnDemand', 'False'),
    ('HostsNavTreeNodeLimit', '0'),
    ('NavTreeNodeLimit', '0'),
    ('PassiveNode', 'False'),
    ('BrowserHeight', '900'),
    ('LogoHeight', '60'),
    ('HideNodes', 'False'),
    ('RSL_SiteID', ''),
    ('RSL_HostID', ''),
    ('RSLMatchingPasswords', 'False'),
    ('FolderHostID', '0'),
    ('PermalinkHostID', '0'),
    ('PageBackgroundColor', '#ffffff')
ON CONFLICT ("Name") DO NOTHING;
