CREATE TABLE IF NOT EXISTS sitelocations (
    sitelocationid serial PRIMARY KEY,
    sitelocation varchar(100) NOT NULL,
    intransitkey varchar(100) NOT NULL,
    allowedipranges text NOT NULL,
    maintenancestart integer NOT NULL,
    maintenancefinish integer NOT NULL,
    pollfrequency integer NOT NULL,
    gatewayurl varchar(100) NOT NULL,
    purgesessionrecordings integer NOT NULL
);

CREATE TABLE IF NOT EXISTS securityadminroles (
    username varchar(100) NOT NULL,
    role varchar(100) NOT NULL,
    PRIMARY KEY (username, role)
);
