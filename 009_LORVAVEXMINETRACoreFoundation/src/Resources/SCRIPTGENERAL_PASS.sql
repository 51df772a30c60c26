-- Passwords (ABCP) database: adds the system tables that are missing.
-- Written from the tables and columns the CoreFoundation data classes read and write.

IF OBJECT_ID(N'dbo.dbTEMAS', N'U') IS NULL
CREATE TABLE [dbo].[dbTEMAS] (
    [ID] numeric(18,0) NOT NULL,
    [DESSIS99] nvarchar(30) NULL
);

IF OBJECT_ID(N'dbo.FALLAS__', N'U') IS NULL
CREATE TABLE [dbo].[FALLAS__] (
    [ID] numeric(18,0) NOT NULL,
    [FOLIO___] float NULL,
    [CVESIS__] float NULL,
    [NOMSIS__] nvarchar(30) NULL,
    [SISREA__] float NULL,
    [NOMREA__] nvarchar(30) NULL,
    [INICIA__] nvarchar(4) NULL,
    [NOMBRE__] nvarchar(30) NULL,
    [TIPEVE__] nvarchar(1) NULL,
    [DESCR1__] nvarchar(250) NULL,
    [DESCR2__] nvarchar(250) NULL,
    [DESCR3__] nvarchar(250) NULL,
    [DESCR4__] nvarchar(250) NULL,
    [DESCR5__] nvarchar(250) NULL,
    [FECHA___] smalldatetime NULL,
    [HORA____] nvarchar(8) NULL,
    [STATUS__] float NULL,
    [INIRES__] nvarchar(4) NULL,
    [NOMRES__] nvarchar(30) NULL,
    [FHARES__] smalldatetime NULL,
    [HRARES__] nvarchar(8) NULL,
    [RESP1___] nvarchar(250) NULL,
    [RESP2___] nvarchar(250) NULL,
    [RESP3___] nvarchar(250) NULL,
    [RESP4___] nvarchar(250) NULL,
    [RESP5___] nvarchar(250) NULL,
    [FHALEC__] smalldatetime NULL,
    [HRALEC__] nvarchar(8) NULL,
    [CLIENT__] nvarchar(8) NULL,
    [STAREM__] nvarchar(1) NULL,
    [FHATRX__] smalldatetime NULL,
    [HRATRX__] nvarchar(8) NULL,
    [TIPRES__] nvarchar(1) NULL,
    [FHARXX__] smalldatetime NULL,
    [HRARXX__] nvarchar(8) NULL,
    [CVEPUE__] float NULL
);

IF OBJECT_ID(N'dbo.FOLFAL__', N'U') IS NULL
CREATE TABLE [dbo].[FOLFAL__] (
    [ID] numeric(18,0) NOT NULL,
    [NUMFOL__] float NULL,
    [NUMFO2__] float NULL
);

IF OBJECT_ID(N'dbo.dbAGENDA', N'U') IS NULL
CREATE TABLE [dbo].[dbAGENDA] (
    [ID] decimal(18,0) IDENTITY(1,1) NOT NULL,
    [NOMBRE] nvarchar(50) NULL,
    [DIRECCION] nvarchar(100) NULL,
    [CIUDAD] nvarchar(50) NULL,
    [TELEFONO] nvarchar(15) NULL,
    [FAX] nvarchar(20) NULL,
    [CELULAR] nvarchar(15) NULL,
    [COMENTARIO] nvarchar(250) NULL,
    [USRREG] decimal(18,0) NULL,
    [FHAREG] datetime NULL,
    [EMAIL] nvarchar(200) NULL,
    CONSTRAINT [PK_dbAGENDA] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbCONSIS99', N'U') IS NULL
CREATE TABLE [dbo].[dbCONSIS99] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVESIS99] nvarchar(10) NULL,
    [DESSIS99] nvarchar(100) NULL,
    [DIRTRA99] nvarchar(200) NULL,
    CONSTRAINT [PK_dbCONSIS99] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbHELP_HH', N'U') IS NULL
CREATE TABLE [dbo].[dbHELP_HH] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [FORMA] nvarchar(25) NULL,
    [CONTROL] nvarchar(25) NULL,
    [DESCRIPCION] nvarchar(80) NULL,
    CONSTRAINT [PK_dbHELP_HH] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbMENSAJES', N'U') IS NULL
CREATE TABLE [dbo].[dbMENSAJES] (
    [ID] decimal(18,0) IDENTITY(1,1) NOT NULL,
    [MTIPO__77] nvarchar(1) NULL,
    [MSTATUS77] nvarchar(1) NULL,
    [MCVEDES77] decimal(18,0) NULL,
    [MNOMORI77] nvarchar(30) NULL,
    [MFHACAP77] datetime NULL,
    [MHRACAP77] nvarchar(15) NULL,
    [MFHAINI77] datetime NULL,
    [MFHAFIN77] datetime NULL,
    [MLINEA177] nvarchar(80) NULL,
    [MLINEA277] nvarchar(80) NULL,
    [MLINEA377] nvarchar(80) NULL,
    [MLINEA477] nvarchar(80) NULL,
    [MLINEA577] nvarchar(80) NULL,
    [MSENDER77] decimal(18,0) NULL,
    [MCONFIRM77] bit NULL,
    CONSTRAINT [PK_dbMENSAJES] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbNOTA_NN', N'U') IS NULL
CREATE TABLE [dbo].[dbNOTA_NN] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [FORMA] nvarchar(25) NULL,
    [CONTROL] nvarchar(25) NULL,
    [DESCRIPCION] nvarchar(80) NULL,
    CONSTRAINT [PK_dbNOTA_NN] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbPERMISOS', N'U') IS NULL
CREATE TABLE [dbo].[dbPERMISOS] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [PERMISO] int NULL,
    [DESPERMIT] nvarchar(70) NULL,
    [CVESIST] int NULL,
    CONSTRAINT [PK_dbPERMISOS] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbTABCHECA', N'U') IS NULL
CREATE TABLE [dbo].[dbTABCHECA] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [PASSBITA] nvarchar(10) NULL,
    [NOMBRE] nvarchar(70) NULL,
    [CVETRABAJA] nvarchar(8) NULL,
    [CHECKIN] nvarchar(12) NULL,
    [CHECKOUT] nvarchar(12) NULL,
    [TIPOBITA] int NULL,
    [DIABITA] datetime NULL,
    [DESCBITA] nvarchar(70) NULL,
    [NETIDBITA] nvarchar(70) NULL,
    [CVE_CAMP] nvarchar(10) NULL,
    CONSTRAINT [PK_dbTABCHECA] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbTABPASS', N'U') IS NULL
CREATE TABLE [dbo].[dbTABPASS] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [INICPW] nvarchar(10) NULL,
    [NOMBREPW] nvarchar(50) NULL,
    [LOGIN] nvarchar(10) NULL,
    [PASET] nvarchar(10) NULL,
    [PUESTO] int NULL,
    [NIVEL] int NULL,
    [DIAINI] int NULL,
    [DIAFIN] int NULL,
    [HORAINI] nvarchar(10) NULL,
    [HORAFIN] nvarchar(10) NULL,
    [DIAS] nvarchar(7) NULL,
    [EMAIL] nvarchar(30) NULL,
    [CODIGO] nvarchar(20) NULL,
    [IDJEFE] int DEFAULT (0) NOT NULL,
    [USAR_EMAIL] int NULL,
    CONSTRAINT [PK_dbTABPASS] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbTABPERMIT', N'U') IS NULL
CREATE TABLE [dbo].[dbTABPERMIT] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVEUSER] int NULL,
    [CVESIST] int NULL,
    [PERMISO] int NULL,
    CONSTRAINT [PK_dbTABPERMIT] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbTABPUESS', N'U') IS NULL
CREATE TABLE [dbo].[dbTABPUESS] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVEPUESS] nvarchar(6) NULL,
    [DESPUESS] nvarchar(50) NULL,
    [CVEORIGEN] nvarchar(8) NULL,
    [DIAS] nvarchar(7) NULL,
    [HORAINI] nvarchar(10) NULL,
    [HORAFIN] nvarchar(10) NULL,
    [NIVEL] int NULL,
    [DIAINI] int NULL,
    [DIAFIN] int NULL,
    CONSTRAINT [PK_dbTABPUESS] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbTABSIST', N'U') IS NULL
CREATE TABLE [dbo].[dbTABSIST] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVESIST] nvarchar(6) NULL,
    [DESSIST] nvarchar(50) NULL,
    CONSTRAINT [PK_dbTABSIST] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbROLPERMIT', N'U') IS NULL
CREATE TABLE [dbo].[dbROLPERMIT] (
    [ID] decimal(10,0) IDENTITY(1,1) NOT NULL,
    [CVEPUES] int NOT NULL,
    [CVESIST] int NOT NULL,
    [PERMISO] int NULL,
    CONSTRAINT [PK_dbROLPERMIT] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbBITACORA', N'U') IS NULL
CREATE TABLE [dbo].[dbBITACORA] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [USERBITA] numeric(18,0) NULL,
    [HORABITA] nvarchar(14) NULL,
    [FHABITA] smalldatetime NULL,
    [TIPOBITA] numeric(18,0) NULL,
    [DESCBITA] nvarchar(150) NULL,
    [NETBITA] nvarchar(50) NULL,
    CONSTRAINT [PK_dbBITACORA] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbCAT_SEC', N'U') IS NULL
CREATE TABLE [dbo].[dbCAT_SEC] (
    [FIElD01] nvarchar(100) NULL,
    [FIElD02] nvarchar(100) NULL,
    [FIElD03] nvarchar(100) NULL,
    [FIElD04] nvarchar(100) NULL,
    [FIElD05] nvarchar(100) NULL,
    [FIElD06] nvarchar(100) NULL,
    [FIElD07] nvarchar(100) NULL,
    [FIElD08] nvarchar(100) NULL,
    [FIElD09] nvarchar(100) NULL,
    [FIElD10] nvarchar(100) NULL
);

IF OBJECT_ID(N'dbo.dbCOMMENTS', N'U') IS NULL
CREATE TABLE [dbo].[dbCOMMENTS] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [FOLIO] float NOT NULL,
    [USER] nvarchar(10) NULL,
    [FECHA_ALTA] datetime NULL,
    [COMMENT] nvarchar(250) NULL,
    CONSTRAINT [PK_dbCOMMENTS] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbGROUPS', N'U') IS NULL
CREATE TABLE [dbo].[dbGROUPS] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [GROUP_NAME] nvarchar(50) NULL,
    [GROUP_DESCRIPTION] nvarchar(200) NULL,
    [STATUS] int DEFAULT (0) NOT NULL,
    [CVEORIGEN] nvarchar(8) NULL,
    [DIAS] nvarchar(7) NULL,
    [HORAINI] nvarchar(10) NULL,
    [HORAFIN] nvarchar(10) NULL,
    [NIVEL] int NULL,
    [DIAINI] int NULL,
    [DIAFIN] int NULL,
    [CREATE_DATE] datetime NULL,
    [CREATE_USER] int NULL,
    CONSTRAINT [PK_dbGROUPS] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbREL_GROUP_USER', N'U') IS NULL
CREATE TABLE [dbo].[dbREL_GROUP_USER] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [GROUP_ID] int NULL,
    [USER_ID] int NULL,
    [STATUS] int DEFAULT (0) NOT NULL,
    [CREATE_DATE] datetime NULL,
    [CREATE_USER] int NULL,
    CONSTRAINT [PK_dbREL_GROUP_USER] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbGROUPPERMIT', N'U') IS NULL
CREATE TABLE [dbo].[dbGROUPPERMIT] (
    [ID] decimal(10,0) IDENTITY(1,1) NOT NULL,
    [GROUP_ID] int NOT NULL,
    [CVESIST] int NOT NULL,
    [PERMISO] int NULL,
    CONSTRAINT [PK_dbGROUPPERMIT] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbOPT_GRP', N'U') IS NULL
CREATE TABLE [dbo].[dbOPT_GRP] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVEOPTION] nvarchar(50) NULL,
    [CVEGROUP] nvarchar(50) NULL,
    CONSTRAINT [PK_dbOPT_GRP] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbOPT_GRP_ITEM', N'U') IS NULL
CREATE TABLE [dbo].[dbOPT_GRP_ITEM] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVEGROUP] nvarchar(50) NULL,
    [TIPO] nvarchar(50) NULL,
    [CLAVE] nvarchar(100) NULL,
    CONSTRAINT [PK_dbOPT_GRP_ITEM] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbOPT_GRP_PERMIT', N'U') IS NULL
CREATE TABLE [dbo].[dbOPT_GRP_PERMIT] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [CVEGROUP] nvarchar(50) NULL,
    [CVESYSTEM] nvarchar(50) NULL,
    [PERMIT] int NULL,
    CONSTRAINT [PK_dbOPT_GRP_PERMIT] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbPROJECTPERMIT', N'U') IS NULL
CREATE TABLE [dbo].[dbPROJECTPERMIT] (
    [Iniciales] nvarchar(10) NOT NULL,
    [ProjectId] int NOT NULL,
    [Permit] bit NOT NULL
);
