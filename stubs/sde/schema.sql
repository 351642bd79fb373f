-- Stand-in for the geodatabase server's schemas (Oracle users become MariaDB databases; the server
-- runs with lower_case_table_names=1 so the given upper- and lower-case names all resolve):
--   sde        the server's own registry of tables, feature classes and rasters, and the layers
--   sde_data   the metadata catalogue that the searches read
--   gis_stats  the usage statistics that the add-in writes
--   mdsys, sdo_geom  the Oracle spatial calls of the given SQL, built on MariaDB's spatial functions
-- TO_DATE lives in each login user's own schema (user_schema.sql), the session's default database.

CREATE DATABASE sde;
CREATE DATABASE sde_data;
CREATE DATABASE gis_stats;
CREATE DATABASE mdsys;
CREATE DATABASE sdo_geom;

-- Registry: every registered table; feature classes are also in layers, rasters in raster_columns.
CREATE TABLE sde.table_registry (
  registration_id INT PRIMARY KEY,
  table_name VARCHAR(160) NOT NULL,
  owner VARCHAR(32) NOT NULL,
  rowid_column VARCHAR(32),
  description VARCHAR(65),
  UNIQUE (owner, table_name)
);
CREATE TABLE sde.layers (
  layer_id INT PRIMARY KEY,
  owner VARCHAR(32) NOT NULL,
  table_name VARCHAR(160) NOT NULL,
  spatial_column VARCHAR(32) NOT NULL,
  srid INT,
  UNIQUE (owner, table_name)
);
CREATE TABLE sde.raster_columns (
  rastercolumn_id INT PRIMARY KEY,
  owner VARCHAR(32) NOT NULL,
  table_name VARCHAR(160) NOT NULL,
  raster_column VARCHAR(32) NOT NULL,
  srid INT,
  UNIQUE (owner, table_name)
);

CREATE TABLE sde_data.sds_metadata_vector_raster_mv (
  master_id INT PRIMARY KEY,
  title VARCHAR(255) NOT NULL,
  catalog_name VARCHAR(160) NOT NULL,
  geometry_type VARCHAR(20) NOT NULL,
  filesize DECIMAL(10,2) NOT NULL,
  publisher VARCHAR(255),
  publication_date DATE,
  content_start_date DATE,
  content_end_date DATE,
  west DOUBLE,
  south DOUBLE,
  east DOUBLE,
  north DOUBLE
);
CREATE TABLE sde_data.sds_theme_keywords_merge_mv (
  master_id INT NOT NULL,
  keyword VARCHAR(100) NOT NULL
);
CREATE TABLE sde_data.sds_place_keywords_merge_mv (
  master_id INT NOT NULL,
  keyword VARCHAR(100) NOT NULL
);
CREATE VIEW sde_data.sds_publishers_mv AS
  SELECT DISTINCT publisher FROM sde_data.sds_metadata_vector_raster_mv;

CREATE TABLE gis_stats.arcmap_stats (
  objectid INT AUTO_INCREMENT PRIMARY KEY,
  patron VARCHAR(30),
  action_performed VARCHAR(50),
  layer_name VARCHAR(255),
  log_day VARCHAR(10),
  log_date SMALLINT,
  log_month SMALLINT,
  log_year SMALLINT,
  log_hour SMALLINT,
  log_minute SMALLINT
);

DELIMITER //
-- MDSYS.SDO_ORDINATE_ARRAY(x1, y1, x2, y2): the two corner points, as a line.
CREATE FUNCTION mdsys.sdo_ordinate_array(x1 DOUBLE, y1 DOUBLE, x2 DOUBLE, y2 DOUBLE)
RETURNS GEOMETRY DETERMINISTIC
  RETURN LineString(Point(x1, y1), Point(x2, y2))//

-- MDSYS.SDO_ELEM_INFO_ARRAY(offset, etype, interpretation), kept as 'offset,etype,interpretation'.
CREATE FUNCTION mdsys.sdo_elem_info_array(starting_offset INT, etype INT, interpretation INT)
RETURNS VARCHAR(64) DETERMINISTIC
  RETURN CONCAT_WS(',', starting_offset, etype, interpretation)//

-- MDSYS.SDO_GEOMETRY(2003, srid, NULL, (1,1003,3), corners): the rectangle spanned by the corners.
CREATE FUNCTION mdsys.sdo_geometry(gtype INT, srid INT, point GEOMETRY, elem_info VARCHAR(64), ordinates GEOMETRY)
RETURNS GEOMETRY DETERMINISTIC
BEGIN
  DECLARE x1, y1, x2, y2 DOUBLE;
  IF gtype <> 2003 OR elem_info <> '1,1003,3' THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'SDO_GEOMETRY: only the optimized rectangle (2003; 1,1003,3) is kept';
  END IF;
  SET x1 = ST_X(ST_PointN(ordinates, 1)), y1 = ST_Y(ST_PointN(ordinates, 1));
  SET x2 = ST_X(ST_PointN(ordinates, 2)), y2 = ST_Y(ST_PointN(ordinates, 2));
  RETURN ST_GeomFromWKB(ST_AsWKB(Polygon(LineString(
    Point(x1, y1), Point(x2, y1), Point(x2, y2), Point(x1, y2), Point(x1, y1)))), srid);
END//

-- SDO_GEOM.RELATE(g1, 'ANYINTERACT', g2, tolerance): 'TRUE' when they touch within the tolerance.
CREATE FUNCTION sdo_geom.relate(g1 GEOMETRY, mask VARCHAR(64), g2 GEOMETRY, tolerance DOUBLE)
RETURNS VARCHAR(16) DETERMINISTIC
BEGIN
  IF UPPER(mask) <> 'ANYINTERACT' THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'SDO_GEOM.RELATE: only the ANYINTERACT mask is kept';
  END IF;
  RETURN IF(ST_Distance(g1, g2) <= tolerance, 'TRUE', 'FALSE');
END//

-- SDO_GEOM.SDO_AREA(g, tolerance): the area in the units of the coordinates.
CREATE FUNCTION sdo_geom.sdo_area(g GEOMETRY, tolerance DOUBLE)
RETURNS DOUBLE DETERMINISTIC
  RETURN ST_Area(g)//
DELIMITER ;
