-- Welravia (configuration) database: adds the system tables that are missing.
-- Written from the tables and columns the CoreFoundation data classes read and write.

IF OBJECT_ID(N'dbo.JOINTIPOS', N'U') IS NULL
CREATE TABLE [dbo].[JOINTIPOS] (
    [ID] int NOT NULL,
    [IDPADRE01] int NULL,
    [TIPO01] int NULL,
    [ARCHIVO01] nvarchar(80) NULL,
    [DESCCT01] nvarchar(30) NULL,
    [DESCLG01] nvarchar(200) NULL,
    [PARAM01] nvarchar(50) NULL,
    [RUTA02] nvarchar(80) NULL,
    [ICON02] nvarchar(80) NULL
);

IF OBJECT_ID(N'dbo.dbDBEXEC02', N'U') IS NULL
CREATE TABLE [dbo].[dbDBEXEC02] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [TIPO02] nvarchar(20) NULL,
    [RUTA02] nvarchar(80) NULL,
    [ICON02] nvarchar(80) NULL,
    CONSTRAINT [PK_dbDBEXEC02] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbDBFILE01', N'U') IS NULL
CREATE TABLE [dbo].[dbDBFILE01] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [IDPADRE01] int NULL,
    [TIPO01] int NULL,
    [ARCHIVO01] nvarchar(300) NULL,
    [DESCCT01] nvarchar(50) NULL,
    [DESCLG01] nvarchar(200) NULL,
    [PARAM01] nvarchar(50) NULL,
    [ICONO01] image NULL,
    [FHAALTA01] datetime NULL,
    [FHAMOD01] datetime NULL,
    [USRALTA01] nvarchar(50) NULL,
    [USRMOD01] nvarchar(50) NULL,
    [FHAFILE01] datetime NULL,
    [FILELEN01] int NULL,
    [FILE01] image NULL,
    [clave01] nvarchar(50) NULL,
    [UrlDocumentation] nvarchar(500) NULL,
    [ProgramCode] nvarchar(50) NULL,
    CONSTRAINT [PK_dbDBFILE01] PRIMARY KEY ([ID])
);

IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id = OBJECT_ID(N'dbo.dbDBFILE01') AND name = N'clave01')
ALTER TABLE [dbo].[dbDBFILE01] ADD [clave01] nvarchar(50) NULL;

IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id = OBJECT_ID(N'dbo.dbDBFILE01') AND name = N'UrlDocumentation')
ALTER TABLE [dbo].[dbDBFILE01] ADD [UrlDocumentation] nvarchar(500) NULL;

IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id = OBJECT_ID(N'dbo.dbDBFILE01') AND name = N'ProgramCode')
ALTER TABLE [dbo].[dbDBFILE01] ADD [ProgramCode] nvarchar(50) NULL;

IF OBJECT_ID(N'dbo.dbNIVMEN00', N'U') IS NULL
CREATE TABLE [dbo].[dbNIVMEN00] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [IDPADRE00] int NULL,
    [CLAVES00] nvarchar(10) NULL,
    [OPCION00] nvarchar(35) NULL,
    [DESCRI00] nvarchar(50) NULL,
    [ACTIVA00] bit NOT NULL,
    [SISTEM00] int NULL,
    [PERMIT00] int NULL,
    [ACCESO00] bit NULL,
    [PROGRAMCODE00] nvarchar(50) NULL,
    CONSTRAINT [PK_dbNIVMEN00] PRIMARY KEY ([ID])
);

IF NOT EXISTS (SELECT * FROM sys.columns WHERE object_id = OBJECT_ID(N'dbo.dbNIVMEN00') AND name = N'PROGRAMCODE00')
ALTER TABLE [dbo].[dbNIVMEN00] ADD [PROGRAMCODE00] nvarchar(50) NULL;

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

IF OBJECT_ID(N'dbo.dbCONFIG99', N'U') IS NULL
CREATE TABLE [dbo].[dbCONFIG99] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [NOMBRE] nvarchar(50) NULL,
    [DIRECCION] nvarchar(50) NULL,
    [EMPRESA] nvarchar(50) NULL,
    [NOMBREIMG] nvarchar(20) NULL,
    [IMAGEN] image NULL,
    [LogoFileName] nvarchar(500) NULL,
    [LogoFileData] varbinary(max) NULL,
    [smtpserver] nvarchar(100) NULL,
    [smtpport] int NULL,
    [smtplogin] nvarchar(50) NULL,
    [smtppass] nvarchar(50) NULL,
    [adminemail] nvarchar(300) NULL,
    [respavisos] int NULL,
    [respdias] int NULL,
    [respdirect] nvarchar(100) NULL,
    [BackupFrecuency] int NULL,
    [smtpssl] bit NULL,
    [isproxy] bit NULL,
    [proxyserver] nvarchar(100) NULL,
    [proxyport] int NULL,
    [proxydomain] nvarchar(100) NULL,
    [proxylogin] nvarchar(50) NULL,
    [proxypass] nvarchar(50) NULL,
    [optiontypeid] int NULL,
    [istraining] bit NULL,
    [LastProductionProjectId] int NULL,
    [username] nvarchar(50) NULL,
    CONSTRAINT [PK_dbCONFIG99] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbPERMITMENU', N'U') IS NULL
CREATE TABLE [dbo].[dbPERMITMENU] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [INICPW] nvarchar(10) NULL,
    [ID_ITEM] numeric(18,0) NULL,
    [permiso] bit NULL,
    CONSTRAINT [PK_dbPERMITMENU] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbPPOSITIONMENU', N'U') IS NULL
CREATE TABLE [dbo].[dbPPOSITIONMENU] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVEPUESS] nvarchar(6) NULL,
    [ID_ITEM] numeric(18,0) NULL,
    [permiso] bit NULL,
    CONSTRAINT [PK_dbPPOSITIONMENU] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbGROUPMENU', N'U') IS NULL
CREATE TABLE [dbo].[dbGROUPMENU] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [GROUP_NAME] nvarchar(50) NULL,
    [ID_ITEM] numeric(18,0) NULL,
    [permiso] bit NULL,
    CONSTRAINT [PK_dbGROUPMENU] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbCONF_ACCESODIREC', N'U') IS NULL
CREATE TABLE [dbo].[dbCONF_ACCESODIREC] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [NOMBRE] nvarchar(50) NULL,
    [DESCRIPCION] nvarchar(200) NULL,
    [ARCHIVO] nvarchar(200) NULL,
    [FILENAME] nvarchar(50) NULL,
    [PARAMETROS] nvarchar(100) NULL,
    [IDFILE] int NULL,
    [COORDX] int NULL,
    [COORDY] int NULL,
    [USUARIO] nvarchar(50) NULL,
    CONSTRAINT [PK_dbCONF_ACCESODIREC] PRIMARY KEY ([ID])
);

IF OBJECT_ID(N'dbo.dbProductInfo', N'U') IS NULL
CREATE TABLE [dbo].[dbProductInfo] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [WelraviaVersion] nvarchar(50) NULL,
    CONSTRAINT [PK_dbProductInfo] PRIMARY KEY ([Id])
);

IF OBJECT_ID(N'dbo.dbTaskList_HDR', N'U') IS NULL
CREATE TABLE [dbo].[dbTaskList_HDR] (
    [tasklist_id] int IDENTITY(1,1) NOT NULL,
    [Code] nvarchar(50) NULL,
    [tasklist_name] nvarchar(100) NULL,
    [Description] nvarchar(200) NULL,
    [enabled_status] int NULL,
    [create_date] datetime NULL,
    [create_user] nvarchar(50) NULL,
    [current_step] int NULL,
    [silence_mode] bit NULL,
    CONSTRAINT [PK_dbTaskList_HDR] PRIMARY KEY ([tasklist_id])
);

IF OBJECT_ID(N'dbo.dbTaskList_DET', N'U') IS NULL
CREATE TABLE [dbo].[dbTaskList_DET] (
    [tasklist_id] int NOT NULL,
    [item_id] int NULL,
    [item_desc] nvarchar(200) NULL,
    [ItemTypeId] int NULL,
    [ItemParam] nvarchar(200) NULL,
    [item_order] int NOT NULL,
    [next_item_succ] int NULL,
    [next_item_fail] int NULL,
    [enabled_status] int NULL,
    [run_status] int NULL,
    [last_run] datetime NULL,
    [pre_proc] nvarchar(max) NULL,
    [post_proc] nvarchar(max) NULL
);

IF OBJECT_ID(N'dbo.dbTaskList_LOG', N'U') IS NULL
CREATE TABLE [dbo].[dbTaskList_LOG] (
    [tasklist_id] int NULL,
    [tasklist_name] nvarchar(100) NULL,
    [item_id] int NULL,
    [item_desc] nvarchar(200) NULL,
    [item_order] int NULL,
    [event_type] int NULL,
    [event_date] datetime NULL,
    [event_user] nvarchar(50) NULL,
    [event_desc] nvarchar(200) NULL,
    [event_result] int NULL
);

IF OBJECT_ID(N'dbo.dbRibbonConfiguration', N'U') IS NULL
CREATE TABLE [dbo].[dbRibbonConfiguration] (
    [Id] int IDENTITY(1,1) NOT NULL,
    [ParentId] int NULL,
    [Description] nvarchar(100) NULL,
    [MenuOptionId] int NULL,
    [Order] int NULL,
    [ItemType] int NULL,
    [ProgramCode] nvarchar(50) NULL,
    CONSTRAINT [PK_dbRibbonConfiguration] PRIMARY KEY ([Id])
);

IF OBJECT_ID(N'dbo.dbSess_Vars_Cat', N'U') IS NULL
CREATE TABLE [dbo].[dbSess_Vars_Cat] (
    [module_name] nvarchar(50) NOT NULL,
    [var_name] nvarchar(50) NOT NULL,
    [var_desc] nvarchar(200) NULL,
    [var_type] nvarchar(20) NULL,
    [create_date] datetime NULL,
    [var_mode] nvarchar(20) NULL
);
