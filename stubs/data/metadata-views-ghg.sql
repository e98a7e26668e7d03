-- Greenhouse gas, emissions and SGER compliance dataset views of the metadata database stand-in,
-- loaded by stubs/SqlServerStandIn/build-db.sh after metadata-seed.sql. Ids 2000-2999. The data
-- are those of stubs/data/oilsands and specgas and of the XML files embedded in 003
-- (GHGEmissions/*.xml). C30 (SGER compliance history), C31 (GHG intensity) and C32 (GHG
-- emissions) are the numbers 002's climate change lightboxes embed (ChartByNumber with ProjectId,
-- Width and Height). The datasets are searchable (Dataset/Details) but on no site, so the
-- browser's counts stay those of the main seed.

INSERT INTO DATASETS (DATASET_ID, TITLE, ABSTRACT, ORIGINATING_DATA_SOURCE, PROVISION_DATE, DATA_VALIDATOR, DATA_VALIDATED_DATE,
  DATA_PERIOD_START_DATE, IS_SEARCHABLE_FLAG, IS_LARGE_DATASET_FLAG, FILE_TYPE_CODE, UPDATE_FREQUENCY_CODE, REPORTING_SOURCE_ID) VALUES
 (2000, 'Oil Sands SGER Compliance', 'How oil sands projects met the Specified Gas Emitters Regulation each year, by project and in total.', 'Oil Sands Information Portal',
  '2012-06-01 00:00:00', 'Climate Change Secretariat', '2012-05-15 00:00:00', '2007-07-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (2001, 'Oil Sands Greenhouse Gas Emissions and Intensity', 'Yearly greenhouse gas emissions and emissions intensity of each oil sands project.', 'Oil Sands Information Portal',
  '2012-06-01 00:00:00', 'Climate Change Secretariat', '2012-05-15 00:00:00', '2007-07-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (2002, 'Oil Sands Greenhouse Gas Emissions by Gas', 'Specified gas emissions of each oil sands project''s reporting facilities, by gas and year.', 'Specified Gas Reporting',
  '2012-06-01 00:00:00', 'Climate Change Secretariat', '2012-05-15 00:00:00', '2004-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1),
 (2003, 'Greenhouse Gas Emissions in Context', 'Canadian and Alberta emissions by sector, facility emissions by province, and the largest emitting countries.', 'National Greenhouse Gas Inventory',
  '2012-06-01 00:00:00', 'Climate Change Secretariat', '2012-05-15 00:00:00', '2009-01-01 00:00:00', 1, 0, 'REPORT', 'YEAR', 1);

INSERT INTO VIEWS (VIEW_ID, NAME, CONTROL_NAME, VIEW_TYPE_CODE, NUMBER) VALUES
 (2000, 'SGER Compliance History', 'SGERComplianceHistory', 'CHART', 'C30'),
 (2001, 'Greenhouse Gas Intensity', 'GHGIntensity', 'CHART', 'C31'),
 (2002, 'Greenhouse Gas Emissions', 'GHGEmissionsHistory', 'CHART', 'C32'),
 (2003, 'SGER Compliance of All Oil Sands Projects', 'TotalSGERCompliance', 'CHART', 'GHC1'),
 (2004, 'Project', 'GHGProjectFilter', 'FORMFILTER', 'GHF1'),
 (2005, 'Emissions by Gas', 'ProjectGHGPollutantEmissions', 'GRIDDIS', 'GHG1'),
 (2006, 'Canada Emissions by Sector', 'CanadaEmissionsBySector', 'CHART', 'GHC2'),
 (2007, 'Alberta Emissions by Sector', 'AlbertaEmissionsBySector', 'CHART', 'GHC3'),
 (2008, 'International Emissions', 'InternationalEmissions', 'CHART', 'GHC4'),
 (2009, 'Facility Emissions by Province', 'ProvincialGHGEmissions', 'GRIDDIS', 'GHG2');

INSERT INTO DATASETS_VIEWS_X_REFS (DATASET_VIEW_ID, VIEW_ID, DATASET_ID, [ORDER], REFRESH_FLAG) VALUES
 (2000, 2004, 2000, 1, 0), (2001, 2000, 2000, 2, 1), (2002, 2003, 2000, 3, 0),
 (2003, 2004, 2001, 1, 0), (2004, 2002, 2001, 2, 1), (2005, 2001, 2001, 3, 1),
 (2006, 2004, 2002, 1, 0), (2007, 2005, 2002, 2, 1),
 (2008, 2006, 2003, 1, 0), (2009, 2007, 2003, 2, 0), (2010, 2008, 2003, 3, 0), (2011, 2009, 2003, 4, 0);

-- The project views start on Ridge North Mine (project 1, two SGER facilities).
INSERT INTO VIEW_FILTERS (VIEW_FILTER_ID, DATASET_VIEW_ID, FIELD, VALUE) VALUES
 (2000, 2000, 'ProjectId', '1'), (2001, 2001, 'ProjectId', '1'),
 (2002, 2003, 'ProjectId', '1'), (2003, 2004, 'ProjectId', '1'), (2004, 2005, 'ProjectId', '1'),
 (2005, 2006, 'ProjectId', '1'), (2006, 2007, 'ProjectId', '1');
