-- Stand-in for the geodatabase server's sample rows: the catalogue of eight layers with their
-- keywords, and the layers themselves, registered in the server's registry under the SDE owner.

INSERT INTO sde_data.sds_metadata_vector_raster_mv VALUES
  (1, 'Boston Roads 2005', 'SDE.BOSTON_ROADS_2005', 'line', 4.20, 'Pelsalia Geodata Center', '2006-05-01', '2005-01-01', '2005-12-31', -71.19, 42.23, -70.99, 42.40),
  (2, 'Massachusetts Towns 2000', 'SDE.MA_TOWNS_2000', 'polygon', 12.50, 'Massachusetts Office of Geographic Information', '2001-03-01', '2000-01-01', '2000-12-31', -73.51, 41.24, -69.93, 42.89),
  (3, 'Boston Orthophoto 2008', 'SDE.BOSTON_ORTHO_2008', 'raster', 350.00, 'Pelsalia Geodata Center', '2009-02-01', '2008-04-01', '2008-05-31', -71.19, 42.23, -70.99, 42.40),
  (4, 'United States Rivers 2000', 'SDE.US_RIVERS_2000', 'line', 48.00, 'US Geological Survey', '2001-07-01', '2000-01-01', '2000-12-31', -124.7, 24.5, -66.9, 49.4),
  (5, 'Cambridge Buildings 2010', 'SDE.CAMBRIDGE_BUILDINGS_2010', 'polygon', 6.80, 'Pelsalia Geodata Center', '2011-01-15', '2010-01-01', '2010-12-31', -71.16, 42.35, -71.06, 42.40),
  (6, 'World Cities 2000', 'SDE.WORLD_CITIES_2000', 'point', 0.90, 'Pelsalia Geodata Center', '2001-09-01', '2000-01-01', '2000-12-31', -180, -90, 180, 90),
  (7, 'New England Elevation 2003', 'SDE.NE_ELEVATION_2003', 'raster', 120.00, 'US Geological Survey', '2004-06-01', '2003-01-01', '2003-12-31', -73.7, 40.9, -66.9, 47.5),
  (8, 'Boston 1890 Paper Map', 'SDE.BOSTON_MAP_1890', 'map', 25.00, 'Pelsalia Geodata Center', '1890-01-01', '1890-01-01', '1890-12-31', -71.19, 42.23, -70.99, 42.40);

INSERT INTO sde_data.sds_theme_keywords_merge_mv VALUES
  (1, 'transportation'), (1, 'roads'), (2, 'boundaries'), (2, 'towns'), (3, 'imagery'), (3, 'orthophoto'),
  (4, 'hydrography'), (4, 'rivers'), (5, 'buildings'), (5, 'structures'), (6, 'population'), (6, 'cities'),
  (7, 'elevation'), (7, 'relief'), (8, 'historic'), (8, 'maps');
INSERT INTO sde_data.sds_place_keywords_merge_mv VALUES
  (1, 'Boston'), (1, 'Massachusetts'), (2, 'Massachusetts'), (3, 'Boston'), (3, 'Massachusetts'),
  (4, 'United States'), (5, 'Cambridge'), (5, 'Massachusetts'), (6, 'World'), (7, 'New England'),
  (8, 'Boston'), (8, 'Massachusetts');

CREATE TABLE sde.boston_roads_2005 (objectid INT PRIMARY KEY, street VARCHAR(60), shape GEOMETRY);
INSERT INTO sde.boston_roads_2005 VALUES
  (1, 'Massachusetts Avenue', ST_GeomFromText('LINESTRING(-71.12 42.37,-71.08 42.33)', 4269)),
  (2, 'Tremont Street', ST_GeomFromText('LINESTRING(-71.06 42.36,-71.09 42.32)', 4269));
CREATE TABLE sde.ma_towns_2000 (objectid INT PRIMARY KEY, town VARCHAR(60), shape GEOMETRY);
INSERT INTO sde.ma_towns_2000 VALUES
  (1, 'Boston', ST_GeomFromText('POLYGON((-71.19 42.23,-70.99 42.23,-70.99 42.40,-71.19 42.40,-71.19 42.23))', 4269)),
  (2, 'Cambridge', ST_GeomFromText('POLYGON((-71.16 42.35,-71.06 42.35,-71.06 42.40,-71.16 42.40,-71.16 42.35))', 4269));
CREATE TABLE sde.us_rivers_2000 (objectid INT PRIMARY KEY, river VARCHAR(60), shape GEOMETRY);
INSERT INTO sde.us_rivers_2000 VALUES
  (1, 'Charles River', ST_GeomFromText('LINESTRING(-71.50 42.15,-71.06 42.37)', 4269)),
  (2, 'Mississippi River', ST_GeomFromText('LINESTRING(-95.2 47.2,-89.3 29.1)', 4269));
CREATE TABLE sde.cambridge_buildings_2010 (objectid INT PRIMARY KEY, building VARCHAR(60), shape GEOMETRY);
INSERT INTO sde.cambridge_buildings_2010 VALUES
  (1, 'City Hall', ST_GeomFromText('POLYGON((-71.1055 42.3670,-71.1050 42.3670,-71.1050 42.3674,-71.1055 42.3674,-71.1055 42.3670))', 4269));
CREATE TABLE sde.world_cities_2000 (objectid INT PRIMARY KEY, city VARCHAR(60), population INT, shape GEOMETRY);
INSERT INTO sde.world_cities_2000 VALUES
  (1, 'Boston', 589141, ST_GeomFromText('POINT(-71.06 42.36)', 4326)),
  (2, 'Paris', 2125246, ST_GeomFromText('POINT(2.35 48.86)', 4326));
-- Raster layers: the raster column holds the raster's id (its pixels are not kept here).
CREATE TABLE sde.boston_ortho_2008 (objectid INT PRIMARY KEY, raster INT);
INSERT INTO sde.boston_ortho_2008 VALUES (1, 1);
CREATE TABLE sde.ne_elevation_2003 (objectid INT PRIMARY KEY, raster INT);
INSERT INTO sde.ne_elevation_2003 VALUES (1, 2);
CREATE TABLE sde.boston_map_1890 (objectid INT PRIMARY KEY, raster INT);
INSERT INTO sde.boston_map_1890 VALUES (1, 3);

INSERT INTO sde.table_registry VALUES
  (1, 'BOSTON_ROADS_2005', 'SDE', 'OBJECTID', 'Boston Roads 2005'),
  (2, 'MA_TOWNS_2000', 'SDE', 'OBJECTID', 'Massachusetts Towns 2000'),
  (3, 'BOSTON_ORTHO_2008', 'SDE', 'OBJECTID', 'Boston Orthophoto 2008'),
  (4, 'US_RIVERS_2000', 'SDE', 'OBJECTID', 'United States Rivers 2000'),
  (5, 'CAMBRIDGE_BUILDINGS_2010', 'SDE', 'OBJECTID', 'Cambridge Buildings 2010'),
  (6, 'WORLD_CITIES_2000', 'SDE', 'OBJECTID', 'World Cities 2000'),
  (7, 'NE_ELEVATION_2003', 'SDE', 'OBJECTID', 'New England Elevation 2003'),
  (8, 'BOSTON_MAP_1890', 'SDE', 'OBJECTID', 'Boston 1890 Paper Map');
INSERT INTO sde.layers VALUES
  (1, 'SDE', 'BOSTON_ROADS_2005', 'SHAPE', 4269),
  (2, 'SDE', 'MA_TOWNS_2000', 'SHAPE', 4269),
  (4, 'SDE', 'US_RIVERS_2000', 'SHAPE', 4269),
  (5, 'SDE', 'CAMBRIDGE_BUILDINGS_2010', 'SHAPE', 4269),
  (6, 'SDE', 'WORLD_CITIES_2000', 'SHAPE', 4326);
INSERT INTO sde.raster_columns VALUES
  (3, 'SDE', 'BOSTON_ORTHO_2008', 'RASTER', 4269),
  (7, 'SDE', 'NE_ELEVATION_2003', 'RASTER', 4269),
  (8, 'SDE', 'BOSTON_MAP_1890', 'RASTER', 4269);
