-- Stand-in for the login user's own schema on the geodatabase server (loaded with that user's
-- database as default): TO_DATE, which the given SQL calls unqualified, and the two reference
-- layers that the spatial search adds by their unqualified names, registered as feature classes.

DELIMITER //
-- TO_DATE(text, 'MM/DD/SYYYY HH24:MI:SS'): Oracle's format elements turned into STR_TO_DATE's.
CREATE FUNCTION to_date(s VARCHAR(64), fmt VARCHAR(64))
RETURNS DATETIME DETERMINISTIC
  RETURN STR_TO_DATE(s, REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(UPPER(fmt),
    'SYYYY', '%Y'), 'YYYY', '%Y'), 'HH24', '%H'), 'MI', '%i'), 'SS', '%s'), 'MM', '%m'), 'DD', '%d'))//
DELIMITER ;

CREATE TABLE int_a1ctry_2000 (objectid INT PRIMARY KEY, cntry_name VARCHAR(60), shape GEOMETRY);
INSERT INTO int_a1ctry_2000 VALUES
  (1, 'United States', ST_GeomFromText('POLYGON((-124.7 24.5,-66.9 24.5,-66.9 49.4,-124.7 49.4,-124.7 24.5))', 4326)),
  (2, 'Canada', ST_GeomFromText('POLYGON((-141 49.4,-52.6 49.4,-52.6 83.1,-141 83.1,-141 49.4))', 4326));
CREATE TABLE us_a1sta_2000 (objectid INT PRIMARY KEY, state_name VARCHAR(60), shape GEOMETRY);
INSERT INTO us_a1sta_2000 VALUES
  (1, 'Massachusetts', ST_GeomFromText('POLYGON((-73.51 41.24,-69.93 41.24,-69.93 42.89,-73.51 42.89,-73.51 41.24))', 4326)),
  (2, 'Rhode Island', ST_GeomFromText('POLYGON((-71.91 41.15,-71.12 41.15,-71.12 42.02,-71.91 42.02,-71.91 41.15))', 4326));

INSERT INTO sde.table_registry VALUES
  (9, 'INT_A1CTRY_2000', UPPER(DATABASE()), 'OBJECTID', 'World countries'),
  (10, 'US_A1STA_2000', UPPER(DATABASE()), 'OBJECTID', 'US states');
INSERT INTO sde.layers VALUES
  (9, UPPER(DATABASE()), 'INT_A1CTRY_2000', 'SHAPE', 4326),
  (10, UPPER(DATABASE()), 'US_A1STA_2000', 'SHAPE', 4326);
