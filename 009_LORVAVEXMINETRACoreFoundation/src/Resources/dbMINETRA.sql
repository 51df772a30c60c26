-- Minetra database (local projects and licence): tables.
-- Written from the tables and columns the CoreFoundation data classes read and write.

CREATE TABLE [dbo].[dbPROJECTS] (
    [CVE_ENC] int IDENTITY(1,1) NOT NULL,
    [FHA_ALTA] datetime NULL,
    [PROJECTID] int NULL,
    [PROJECTKEY] nvarchar(100) NULL,
    [PROJECTNAME] nvarchar(150) NULL,
    [EBOOKDATABASE] nvarchar(500) NULL,
    [EBOOKPASSWORD] nvarchar(500) NULL,
    [EBOOKSERVER] nvarchar(500) NULL,
    [EBOOKUSER] nvarchar(500) NULL,
    [CONFIGDATABASE] nvarchar(500) NULL,
    [CONFIGPASSWORD] nvarchar(500) NULL,
    [CONFIGSERVER] nvarchar(500) NULL,
    [CONFIGUSER] nvarchar(500) NULL,
    [PASSWORDDATABASE] nvarchar(500) NULL,
    [PASSWORDPASSWORD] nvarchar(500) NULL,
    [PASSWORDSERVER] nvarchar(500) NULL,
    [PASSWORDUSER] nvarchar(500) NULL,
    [MINETRADATABASE] nvarchar(500) NULL,
    [MINETRAPASSWORD] nvarchar(500) NULL,
    [MINETRASERVER] nvarchar(500) NULL,
    [MINETRAUSER] nvarchar(500) NULL,
    [LICENSEOBJECTID] nvarchar(100) NULL,
    [LICENSESERIAL] nvarchar(100) NULL,
    [CONSECUTIVO] int NULL,
    [EXE_VERSION] nvarchar(50) NULL,
    CONSTRAINT [PK_dbPROJECTS] PRIMARY KEY ([CVE_ENC])
);

CREATE TABLE [dbo].[dbLICENSEINFO] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [LICENSE] nvarchar(100) NULL,
    [MAX_PROJECTS] int NULL,
    [MAX_USERS] int NULL,
    [EXPIRATION_DATE] datetime NULL,
    CONSTRAINT [PK_dbLICENSEINFO] PRIMARY KEY ([ID])
);
