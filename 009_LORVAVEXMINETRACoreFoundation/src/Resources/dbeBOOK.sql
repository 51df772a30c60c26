-- eBook database: system tables.
-- Written from the tables and columns the CoreFoundation data classes read and write.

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

CREATE TABLE [dbo].[dbCONF_BLOQ] (
    [CVE_BLOQ] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [DES_BLOQ] char(50) NOT NULL,
    [CVE_DOC] numeric(18,0) NOT NULL,
    [FHA_CREA] datetime NOT NULL,
    [FHA_CIERR] datetime NULL,
    [FOL_INIT] int NOT NULL,
    [FOL_ACT] int NOT NULL,
    [ESTATUS] char(1) DEFAULT ('A') NULL,
    [ULT_PASW] nvarchar(10) NULL,
    [ULT_ACC] datetime NULL,
    [REPORTE] char(50) NULL,
    [PUESTO] numeric(18,0) NULL,
    [BLQXMES] char(2) NULL,
    [REPBLQ] char(50) NULL,
    [PROOPC] char(1000) NULL,
    [PAROPC] char(500) NULL,
    [PROOBG] char(1000) NULL,
    [PAROBG] char(500) NULL,
    [BOOKVIRTUAL] int DEFAULT (0) NOT NULL,
    [AREATRABAJO] bit DEFAULT (0) NULL,
    [INTERNO] bit DEFAULT (0) NULL,
    [EXCEL] bit DEFAULT (0) NULL,
    [PARTIAL1] varchar(10) NULL,
    [PARTIAL2] varchar(10) NULL,
    [PARTIAL3] varchar(10) NULL,
    [PARTIAL4] varchar(10) NULL,
    [PARTIAL5] varchar(10) NULL,
    [SOBRENOMBRE] nvarchar(50) NULL,
    [NOM_LARGO] nvarchar(255) NULL,
    [LIST_ID1] int DEFAULT (0) NULL,
    [LIST_ID2] int DEFAULT (0) NULL,
    [FOLDER] nvarchar(255) NULL,
    [IsForModule] bit DEFAULT (0) NULL,
    [ModuleName] nvarchar(100) NULL,
    [IdObjetoObligatorio] int DEFAULT (0) NULL,
    [ProjectId] int NULL,
    CONSTRAINT [PK_dbCONF_BLOQ] PRIMARY KEY ([CVE_BLOQ])
);

CREATE TABLE [dbo].[dbCONF_DOC] (
    [CVE_DOC] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [TIPO_DOC] smallint NOT NULL,
    [DESC_DOC] char(100) NULL,
    [ULT_PASW] nvarchar(10) NULL,
    [ULT_ACC] datetime NULL,
    [ALTO_PNLENC] numeric(18,0) NULL,
    [REPORTE] char(50) NULL,
    [PLANTILLAPADRE] int DEFAULT (0) NULL,
    [CVE_BLOQ] int DEFAULT (0) NULL,
    [ESTATUS] char(1) DEFAULT ('A') NULL,
    [COMMON_TEMPLATE] int DEFAULT (0) NULL,
    [VERSION] nvarchar(20) NULL,
    CONSTRAINT [PK_dbCONF_DOC] PRIMARY KEY ([CVE_DOC])
);

CREATE TABLE [dbo].[dbCONF_REPORTES] (
    [ID] decimal(18,0) IDENTITY(1,1) NOT NULL,
    [NOMBRE] char(50) NULL,
    [CADENA] text NULL,
    [BASICO] bit NULL,
    [SENTENCIASQL] text NULL,
    [SENTENCIASQL2] text NULL,
    [SENTENCIASQL3] text NULL,
    [REPORTEX] bit NULL,
    [TABLERO] int DEFAULT (0) NULL,
    [STOREDPROC] nvarchar(50) NULL,
    [ESTATUS] nvarchar(2) DEFAULT ('A') NULL,
    [COMMON_TEMPLATE] bit DEFAULT (0) NULL,
    [Description] nvarchar(200) NULL,
    [ReportType] int DEFAULT (0) NULL,
    [CADENA2] text NULL,
    [CADENA3] text NULL,
    [GENERATEXLS] bit DEFAULT (0) NULL,
    [GENERATEXML] bit DEFAULT (0) NULL,
    [IdHelpMail] int DEFAULT (0) NULL,
    [ActualizarPorChk] bit DEFAULT (0) NULL,
    CONSTRAINT [PK_dbCONF_REPORTES] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbCONF_VARIABLESX] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [VARIABLE] nvarchar(50) NULL,
    [DESCRIPCION] nvarchar(60) NULL,
    [TIPO_DATO] nvarchar(20) NULL,
    [TABLADATO] nvarchar(20) NULL,
    [CAMPO] nvarchar(50) NULL,
    [COMPARATIVO] nvarchar(30) NULL,
    [DEFVALUE] nvarchar(1000) NULL,
    [ID_CONF] int NULL,
    [HELPID] int NULL,
    [ENVIRONMENTVARIABLE] int NULL,
    [Obligatorio] bit NULL,
    [SoloLectura] bit NULL,
    [FiltroPadre] nvarchar(50) NULL,
    [AyudaMultiple] bit NULL,
    CONSTRAINT [PK_dbCONF_VARIABLESX] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbDOC_CVE02] (
    [ID_CVE02] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_DOC] numeric(18,0) NOT NULL,
    [CLAVE] char(50) NULL,
    [C_CLAVE] numeric(18,0) NULL,
    [O_CLAVE] char(1) NULL,
    [COORD_X] smallint NULL,
    [COORD_Y] smallint NULL,
    [TIPO_SEC] char(1) NULL,
    [IDX_TAB] smallint NULL,
    [WIDTH] smallint NULL,
    [NOM_COL] char(50) NULL,
    [CMP_PADRE] char(50) NULL,
    [CMP_FILTRO] char(50) NULL,
    [PLANTILLA] numeric(18,0) NULL,
    [CMP_BINDING] char(50) NULL,
    [LLAVE] char(2) NULL,
    [TAB_BNG] numeric(18,0) NULL,
    [PASSWORD] char(2) NULL,
    [OCULTO] char(2) NULL,
    [TABPASSWORD] numeric(18,0) NULL,
    [WEBSERVICE] char(50) NULL,
    [UNICO] char(1) NULL,
    [SOLOLECTURA] char(2) NULL,
    [CMPBASE] char(1) NULL,
    [REL_DEF] char(1) NULL,
    [NOMBRE] char(50) NULL,
    [DOCUMENTACION] nvarchar(1000) NULL,
    [VALIDACIONESP] nvarchar(100) NULL,
    [FUNCIONESP] nvarchar(100) NULL,
    [FUNCIONAUTOMATICA] nvarchar(2) NULL,
    [DEFVALUE] nvarchar(50) NULL,
    [PAGE_INDEX] int DEFAULT (0) NULL,
    [EnvironmentVariable] int DEFAULT (0) NULL,
    [DisplayFormat] nvarchar(100) NULL,
    [ActualizaChecka] nvarchar(2) NULL,
    [FunctionInParameters] nvarchar(1000) NULL,
    [FunctionOutParameters] nvarchar(1000) NULL,
    CONSTRAINT [PK_dbDOC_CVE02] PRIMARY KEY ([ID_CVE02])
);

CREATE TABLE [dbo].[dbDOC_GRL01] (
    [ID_DATO01] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_DOC] numeric(18,0) NOT NULL,
    [DATO_GEN] char(50) NULL,
    [F_OBS] char(1) NULL,
    [C_DATO] numeric(18,0) NULL,
    [O_DATO] char(1) NULL,
    [COORD_X] smallint NULL,
    [COORD_Y] smallint NULL,
    [TIPO_SEC] char(1) NULL,
    [LONGITUD] smallint NULL,
    [IDX_TAB] smallint NULL,
    [WIDTH] smallint NULL,
    [NOM_COL] char(50) NULL,
    [CMP_PADRE] char(50) NULL,
    [CMP_FILTRO] char(50) NULL,
    [PLANTILLA] numeric(18,0) NULL,
    [CMP_BINDING] char(50) NULL,
    [LLAVE] char(2) NULL,
    [TAB_BNG] numeric(18,0) NULL,
    [OCULTO] char(2) NULL,
    [UNICO] char(1) NULL,
    [MULTIPLE] char(1) NULL,
    [SOLOLECTURA] char(2) NULL,
    [CMPBASE] char(1) NULL,
    [REL_DEF] char(1) NULL,
    [NOMBRE] char(50) NULL,
    [DOCUMENTACION] nvarchar(1000) NULL,
    [VALIDACIONESP] nvarchar(100) NULL,
    [FUNCIONESP] nvarchar(100) NULL,
    [FUNCIONAUTOMATICA] nvarchar(2) NULL,
    [DEFVALUE] nvarchar(50) NULL,
    [HOURTYPE] bit DEFAULT (0) NULL,
    [MULTILINEA] bit DEFAULT (0) NULL,
    [FIELD_IS_EMAIL] smallint DEFAULT (0) NULL,
    [PAGE_INDEX] int DEFAULT (0) NULL,
    [EnvironmentVariable] int DEFAULT (0) NULL,
    [DisplayFormat] nvarchar(100) NULL,
    [ActualizaChecka] nvarchar(2) NULL,
    [FunctionInParameters] nvarchar(1000) NULL,
    [FunctionOutParameters] nvarchar(1000) NULL,
    CONSTRAINT [PK_dbDOC_GRL01] PRIMARY KEY ([ID_DATO01])
);

CREATE TABLE [dbo].[dbDOC_NUM03] (
    [ID_NUM] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_DOC] numeric(18,0) NOT NULL,
    [DATO_NUM] char(50) NULL,
    [O_NUM] char(1) NULL,
    [C_NUM] numeric(18,0) NULL,
    [COORD_X] smallint NULL,
    [COORD_Y] smallint NULL,
    [TIPO_SEC] char(1) NULL,
    [IDX_TAB] smallint NULL,
    [WIDTH] smallint NULL,
    [NOM_COL] char(50) NULL,
    [VALIDA] char(50) NULL,
    [CMP_PADRE] char(50) NULL,
    [CMP_FILTRO] char(50) NULL,
    [PLANTILLA] numeric(18,0) NULL,
    [CMP_BINDING] char(50) NULL,
    [LLAVE] char(2) NULL,
    [TAB_BNG] numeric(18,0) NULL,
    [OCULTO] char(2) NULL,
    [FORMULA] char(100) NULL,
    [LETRA] varchar(2) NULL,
    [ORDENCALCULO] numeric(18,0) NULL,
    [SOLOLECTURA] char(2) NULL,
    [CMPBASE] char(1) NULL,
    [REL_DEF] char(1) NULL,
    [NOMBRE] char(50) NULL,
    [DOCUMENTACION] nvarchar(1000) NULL,
    [VALIDACIONESP] nvarchar(100) NULL,
    [FUNCIONESP] nvarchar(100) NULL,
    [FUNCIONAUTOMATICA] nvarchar(2) NULL,
    [LINKVISTA] int DEFAULT (0) NULL,
    [DEFVALUE] nvarchar(50) NULL,
    [UNICO] nvarchar(10) NULL,
    [LINKBOOK] int DEFAULT (0) NULL,
    [USECOLOR] int DEFAULT (0) NULL,
    [TOTALIZABLE] int DEFAULT (0) NULL,
    [PAGE_INDEX] int DEFAULT (0) NULL,
    [EnvironmentVariable] int DEFAULT (0) NULL,
    [DisplayFormat] nvarchar(100) NULL,
    [ActualizaChecka] nvarchar(2) NULL,
    [FunctionInParameters] nvarchar(1000) NULL,
    [FunctionOutParameters] nvarchar(1000) NULL,
    CONSTRAINT [PK_dbDOC_NUM03] PRIMARY KEY ([ID_NUM])
);

CREATE TABLE [dbo].[dbMAESTRA] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_BLOQ] numeric(18,0) NULL,
    [ID_DOC] numeric(18,0) NULL,
    [TAB_ENC] char(50) NULL,
    [TAB_DET] char(50) NULL,
    CONSTRAINT [PK_dbMAESTRA] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbMULTIPLE] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [TABLA] nvarchar(50) NULL,
    [CAMPO] nvarchar(50) NULL,
    [NUM_DOC] numeric(18,0) NULL,
    [DATO] nvarchar(500) NULL,
    [DATO2] nvarchar(500) NULL,
    [DATO3] nvarchar(500) NULL,
    [DATO4] nvarchar(500) NULL,
    CONSTRAINT [PK_dbMULTIPLE] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbNOTAS] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [TABNAME] char(40) NULL,
    [NUM_DOC] numeric(18,0) NULL,
    [NOTA] text NULL,
    CONSTRAINT [PK_dbNOTAS] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbREL_MULTIPLE] (
    [IDREL] int IDENTITY(1,1) NOT NULL,
    [CVE_BLOQ] int NULL,
    [NUM_DOC] int NULL,
    [CAMPO] char(50) NULL,
    [AYUDA_BLOQ] int NULL,
    [AYUDA_DOC] int NULL,
    CONSTRAINT [PK_dbREL_MULTIPLE] PRIMARY KEY ([IDREL])
);

CREATE TABLE [dbo].[dbTAB_EST] (
    [TAB_ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CLAVE] char(50) NULL,
    [DESCRIP] char(50) NULL,
    [TABNOM] char(50) NULL,
    [CAMPO1] char(50) NULL,
    [CAMPO2] char(50) NULL,
    [CAMPO3] char(50) NULL,
    [CAMPO4] char(50) NULL,
    [HEADER1] char(50) NULL,
    [HEADER2] char(50) NULL,
    [HEADER3] char(50) NULL,
    [HEADER4] char(50) NULL,
    [BLQMULTI] int DEFAULT (0) NULL,
    [ESTATUS] nvarchar(2) DEFAULT ('A') NULL,
    [SERVIDOR] varchar(50) NULL,
    [BASEDATOS] nvarchar(20) NULL,
    [USUARIO] nvarchar(20) NULL,
    [PASSWORD] nvarchar(20) NULL,
    [TIPOBD] nvarchar(20) NULL,
    CONSTRAINT [PK_dbTAB_EST] PRIMARY KEY ([TAB_ID])
);

CREATE TABLE [dbo].[dbIDRELACIONAL] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [TAB_AYUDA] char(50) NULL,
    [CAMPO_AYUDA] char(50) NULL,
    [ENC_DETAYUDA] numeric(18,0) NULL,
    [TIPO_AYUDA] char(1) NULL,
    [CVE_BLOQ] numeric(18,0) NULL,
    [TAB_BLOQ] char(50) NULL,
    [NUM_DOC] numeric(18,0) NOT NULL,
    [TIPOSEC] char(1) NULL,
    [ENC_DET] numeric(18,0) NOT NULL,
    [CAMPO] char(50) NULL,
    [DATO] numeric(18,0) NOT NULL,
    CONSTRAINT [PK_dbIDRELACIONAL] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbFILESUPLOADED] (
    [ATTACHMENT_ID] int IDENTITY(1,1) NOT NULL,
    [FILENAME] nvarchar(255) NOT NULL,
    [FileSize] real NOT NULL,
    [FileData] image NOT NULL,
    [UploadDate] datetime DEFAULT (getdate()) NULL,
    [ContentType] nvarchar(30) NULL,
    [Cve_Bloq] int NULL,
    [Enc_Det] int NULL,
    [Usuario] nvarchar(6) NULL,
    [TipoSec] char(1) NULL,
    [Campo] nvarchar(50) NULL,
    CONSTRAINT [PK_dbFILESUPLOADED] PRIMARY KEY ([ATTACHMENT_ID])
);

CREATE TABLE [dbo].[dbCONF_TRANSFVIRTUAL] (
    [UID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [UCVE_BLOQ] numeric(18,0) NULL,
    [USERVIDOR] nvarchar(50) NULL,
    [UUSUARIO] nvarchar(50) NULL,
    [UPASSWORD] nvarchar(50) NULL,
    [UDATABASE] nvarchar(50) NULL,
    [UTABLESCHEMA] nvarchar(50) NULL,
    [UTABLE] nvarchar(50) NULL,
    [UKEYCOL] nvarchar(50) NULL,
    [UTABEQUIV] nvarchar(50) NULL,
    [USTOREDPROCEDURE] nvarchar(500) NULL,
    [UAVANCEACT] int NULL,
    [UUSE_FILE] int NULL,
    [UFILE_NAME] nvarchar(1000) NULL,
    [UWORK_SHEET] nvarchar(1000) NULL,
    [SERVICE_NAME] nvarchar(100) NULL,
    [PROTOCOLO] nvarchar(20) NULL,
    [PUERTO] int NULL,
    [PROVEEDORBD] int NULL,
    CONSTRAINT [PK_dbCONF_TRANSFVIRTUAL] PRIMARY KEY ([UID])
);

CREATE TABLE [dbo].[dbFILEVIRTUALCONF] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_BLOQ] numeric(18,0) NULL,
    [ID_DOC] numeric(18,0) NULL,
    [HOJA_TRABAJO] nvarchar(1000) NULL,
    [DES_BLOQ] nvarchar(50) NULL,
    [ULT_IMPORT] datetime NULL,
    [ULT_ARCHIVO] nvarchar(1000) NULL,
    [INC_COL] nvarchar(20) NULL,
    [NOM_COL] nvarchar(50) NULL,
    [TIP_COL] nvarchar(20) NULL,
    [KEY_COL] nvarchar(20) NULL,
    [ORG_COL] nvarchar(50) NULL,
    CONSTRAINT [PK_dbFILEVIRTUALCONF] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbCONF_NIVEL] (
    [IDTABLERO] int IDENTITY(1,1) NOT NULL,
    [COLUMNA] nvarchar(50) NULL,
    [COL_DESCRI] nvarchar(200) NULL,
    [TIPO] nvarchar(50) NULL,
    [ORDEN] int NULL,
    [TABLERO] int NULL,
    [ESTATUS] nvarchar(2) DEFAULT ('A') NULL,
    [OCULTAR] bit DEFAULT (0) NULL,
    CONSTRAINT [PK_dbCONF_NIVEL] PRIMARY KEY ([IDTABLERO])
);

CREATE TABLE [dbo].[dbEFCONF20] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [DEPTO20] int NULL,
    [NOMBRE20] nvarchar(50) NULL,
    [NOMREP20] nvarchar(20) NULL,
    [NUMEMP20] int NULL,
    [CVETIN20] int NULL,
    [MENU20] int NULL,
    [ESTATUS] nvarchar(2) DEFAULT ('A') NULL,
    [FORREP20] nvarchar(10) NULL,
    [CVEBLOQ20] int NULL,
    [RUTAXLS20] nvarchar(100) NULL,
    [XLSFORMATEADO20] nvarchar(100) NULL,
    [ATTACHFORMATEADO20] bit NULL,
    [PROCEDURE20] nvarchar(100) NULL,
    [BLOQDET20] int NULL,
    [VISTADET20] int NULL,
    [COLNUMDOC20] nvarchar(50) NULL,
    [ALLOWZEROS] bit DEFAULT (1) NULL,
    [PROMPT] nvarchar(100) NULL,
    [CRYSTALREPORT] nvarchar(100) NULL,
    [maximoDetalleCaroneERP] bit NULL,
    [idReportCaroneERP] int NULL,
    CONSTRAINT [PK_dbEFCONF20] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbCAT_OBJ] (
    [FIElD12] nvarchar(100) NOT NULL,
    [FIElD01] nvarchar(100) NULL,
    [FIElD02] nvarchar(100) NULL,
    [FIElD03] nvarchar(100) NULL,
    [FIElD04] nvarchar(100) NULL,
    [FIElD05] nvarchar(100) NULL,
    [FIElD06] nvarchar(100) NULL,
    [FIElD07] nvarchar(100) NULL,
    [FIElD08] nvarchar(100) NULL,
    [FIElD09] nvarchar(100) NULL,
    [FIElD10] nvarchar(100) NULL,
    [FIElD11] nvarchar(100) NULL,
    [FIElD13] nvarchar(100) NULL,
    [FIElD14] nvarchar(100) NULL,
    [FIElD15] nvarchar(100) NULL
);

CREATE TABLE [dbo].[dbNOTAS_CAMPO] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_BLOQ] int NULL,
    [NUM_DOC] int NULL,
    [CAMPO] nvarchar(50) NULL,
    [TIPO_SEC] char(1) NULL,
    [RENGLON] int NULL,
    [NOTA] nvarchar(500) NULL,
    CONSTRAINT [PK_dbNOTAS_CAMPO] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbFILESATTACH] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [FILENAME] nvarchar(255) NOT NULL,
    [FILESIZE] real NOT NULL,
    [FILEDATA] image NOT NULL,
    [ATTACHDATE] datetime DEFAULT (getdate()) NULL,
    [CONTENTTYPE] nvarchar(30) NULL,
    [PROGRAMSEC] nvarchar(50) NULL,
    [IDSEC] int NULL,
    CONSTRAINT [PK_dbFILESATTACH] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbEXCELIMPORTCONF] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [CVE_BLOQ] numeric(18,0) NULL,
    [ID_DOC] numeric(18,0) NULL,
    [HOJA_TRABAJO] nvarchar(1000) NULL,
    [DES_BLOQ] nvarchar(50) NULL,
    [ULT_IMPORT] datetime NULL,
    [ULT_ARCHIVO] nvarchar(1000) NULL,
    [INC_COL] nvarchar(20) NULL,
    [NOM_COL] nvarchar(20) NULL,
    [TIP_COL] nvarchar(20) NULL,
    CONSTRAINT [PK_dbEXCELIMPORTCONF] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbSESS_WS] (
    [ID] numeric(18,0) IDENTITY(1,1) NOT NULL,
    [WSREPORT_ID] int NULL,
    [USER_INI] nvarchar(10) NULL,
    [CHAIN] nvarchar(max) NULL,
    [SQLSTATEMENT] nvarchar(max) NULL,
    [ACTUAL_PROMPTS] nvarchar(4000) NULL,
    [FILTER_SELECTION] nvarchar(4000) NULL,
    [ADITIONAL_INFO1] nvarchar(1000) NULL,
    [ADITIONAL_INFO2] nvarchar(1000) NULL,
    [ADITIONAL_INFO3] nvarchar(1000) NULL,
    CONSTRAINT [PK_dbSESS_WS] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbSessVars_HDR] (
    [session_id] int IDENTITY(1,1) NOT NULL,
    [create_date] datetime NULL,
    [session_status] int NULL,
    [create_user] nvarchar(10) NULL,
    CONSTRAINT [PK_dbSessVars_HDR] PRIMARY KEY ([session_id])
);

CREATE TABLE [dbo].[dbSessVars_DET] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [session_id] int NOT NULL,
    [var_name] nvarchar(50) NULL,
    [var_value] nvarchar(max) NULL,
    CONSTRAINT [PK_dbSessVars_DET] PRIMARY KEY ([ID])
);

CREATE TABLE [dbo].[dbSatellites] (
    [ID] int IDENTITY(1,1) NOT NULL,
    [ProgramCode] nvarchar(50) NULL,
    [SerialKey] nvarchar(500) NULL,
    [CreationDate] datetime NULL,
    [IsActive] bit NULL,
    [ExpirationDate] nvarchar(500) NULL,
    [Version] nvarchar(50) NULL,
    CONSTRAINT [PK_dbSatellites] PRIMARY KEY ([ID])
);
