' Builds the column list of one named table under one of three systems (EBOOK, WELRAVIA, ABCP) as
' rows of the class's dtESTRUCTURA_ DataTable. GeneraStruct clears that table, picks a branch by
' the trimmed, uppercased system name and then by the uppercased table name, and appends one row
' per column in a fixed order. Each row holds the column name, its SQL Server type, the rest of
' the column definition, an optional UPDATE statement for existing rows and an empty fifth value.
' Every call returns the same table object, so each call replaces the rows an earlier caller
' received.
Imports System.Data.SqlClient
Imports CHK_NETCore.CLS_Publico
Imports CHK_NETCore.CLS_General
Imports LORVAVEX.MINETRA.CHK_NET.CLS_Publico

Partial Public Class CLS_Struct
    ''' <summary>
    ''' tabla picks the table and sistema picks which of the three catalogs is searched. Both are
    ''' matched case-insensitively through UCase, but only sistema is trimmed, so "dbmaestra"
    ''' matches while " DBMAESTRA" matches nothing. The result is dtESTRUCTURA_ itself, not a copy.
    ''' A caller that keeps the result and calls again sees the second call's rows, and must copy
    ''' the table first, for example with DataTable.Copy, if it needs both lists at once.
    ''' </summary>
    Public Function GeneraStruct(ByVal tabla As String, ByVal sistema As String) As DataTable
        Dim dtEstructura As DataTable = Nothing
        Try
            ' Clear removes the rows but keeps the table's columns. It runs before any branch, so
            ' a table or system with no matching Case returns zero rows rather than the previous
            ' call's list. If dtESTRUCTURA_ has not been created, this call throws, the Catch
            ' shows its dialog and the function returns Nothing.
            dtESTRUCTURA_.Clear()
            'SE AGREGA CAMPO PARA SISTEMA CHK NET PARA TABLAS DE CONFIGURACION CUANDO SE HACE FULL
            Dim row As System.Data.DataRow
            ' Trim runs before UCase, so " ebook " selects the EBOOK branch. Only three values are
            ' recognised and there is no Case Else. Any other system, an empty string or Nothing
            ' (which VB compares as an empty string) leaves the cleared table empty, and the
            ' caller gets back a table with no rows and no error.
            Select Case UCase(Trim(sistema))
                Case "EBOOK" 'Case que la aplicación va a buscar en la base de datos del SIC
                    ' tabla is uppercased but not trimmed, unlike sistema, so a name carrying a
                    ' leading or trailing space falls through. This inner Select also has no Case
                    ' Else: an EBOOK table name outside this list returns the empty table, which
                    ' the caller cannot tell apart from a table defined with no columns.
                    Select Case UCase(tabla)
                        ' The EBOOK, WELRAVIA and ABCP branches each define a DBBITACORA with the
                        ' same columns, but as three separate lists. Keeping the same table
                        ' identical across systems means editing all three.
                        Case "DBBITACORA"
                            row = dtESTRUCTURA_.NewRow()
                            ' Each row follows the same layout: 0 is the column name, 1 the type,
                            ' 2 the rest of the definition, 3 an UPDATE statement or empty, and 4
                            ' is empty in every row this function writes. Values 1 and 2 here read
                            ' "numeric(18, 0) IDENTITY (1, 1) NOT NULL": an integer of up to 18
                            ' digits that SQL Server numbers itself from 1 in steps of 1. Inserts
                            ' omit it unless IDENTITY_INSERT is switched on.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Nullable numeric(18, 0) with no default, so a row inserted without
                            ' USERBITA stores NULL. Scale 0 means no decimals: a value such as
                            ' 12.7 is rounded to 13 on insert.
                            row(0) = "USERBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Value 2 opens with a space, giving "nvarchar (14)" when read after
                            ' the type, while the numeric rows write "(18, 0)" with no space. SQL
                            ' Server parses both forms. The difference matters only to code that
                            ' compares these strings. Text longer than 14 characters is rejected
                            ' with a truncation error under the default ANSI_WARNINGS setting.
                            row(0) = "HORABITA" : row(1) = "nvarchar" : row(2) = " (14) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' smalldatetime keeps time only to the minute, rounding seconds. The
                            ' time of day with more detail, if any, has to live in HORABITA, which
                            ' is a separate text column and is not kept in step with this one by
                            ' anything in the definition.
                            row(0) = "FHABITA" : row(1) = "smalldatetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPOBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DESCBITA allows 150 characters and NETBITA 50. Both take the
                            ' Traditional_Spanish_CI_AS collation, which is case-insensitive and
                            ' accent-sensitive, so 'Error' equals 'ERROR' but not 'Érror' in
                            ' comparisons.
                            row(0) = "DESCBITA" : row(1) = "nvarchar" : row(2) = " (150) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NETBITA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_BLOQ"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_BLOQ gets 27 columns. CVE_BLOQ is its identity column. A
                            ' column of the same name appears in DBCONF_DOC, DBMAESTRA,
                            ' DBREL_MULTIPLE, DBIDRELACIONAL and DBNOTAS_CAMPO, typed there as
                            ' numeric or int, and as Cve_Bloq in DBFILESUPLOADED.
                            row(0) = "CVE_BLOQ" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' char(50) pads every value with trailing spaces to 50 characters. SQL
                            ' Server ignores those spaces in = comparisons, but a value read back
                            ' into .NET arrives padded and needs Trim before display or string
                            ' comparison. The column is NOT NULL with no default, so every insert
                            ' must supply it.
                            row(0) = "DES_BLOQ" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVE_DOC is NOT NULL with no default: an insert into DBCONF_BLOQ that
                            ' leaves it out fails. In DBCONF_DOC the same name is the identity
                            ' column.
                            row(0) = "CVE_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' FHA_CREA is NOT NULL with no default, so the inserting code must
                            ' supply the creation date. FHA_CIERR below is nullable and may stay
                            ' empty.
                            row(0) = "FHA_CREA" : row(1) = "datetime" : row(2) = " NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHA_CIERR" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' FOL_INIT and FOL_ACT are int NOT NULL with no default, so both must
                            ' be given on insert. int tops out at 2,147,483,647. An UPDATE that
                            ' pushes FOL_ACT past that raises an arithmetic overflow error.
                            row(0) = "FOL_INIT" : row(1) = "int" : row(2) = " NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FOL_ACT" : row(1) = "int" : row(2) = " NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' First row whose value 3 holds a statement. DEFAULT('A') only fills
                            ' rows inserted later without ESTATUS. When a nullable column with a
                            ' default is added to a table that already has rows, SQL Server leaves
                            ' those rows NULL, and this UPDATE sets them to 'A'. It has no WHERE,
                            ' so running it again also resets rows whose ESTATUS was later
                            ' changed.
                            row(0) = "ESTATUS" : row(1) = "char" : row(2) = " (1) DEFAULT('A') COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBCONF_BLOQ SET ESTATUS='A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ULT_PASW nvarchar(10) and ULT_ACC datetime appear with the same
                            ' definitions in DBCONF_DOC as well, so a change to one pair's type or
                            ' length should be matched in the other to keep values
                            ' interchangeable.
                            row(0) = "ULT_PASW" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ULT_ACC" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' REPORTE is char(50). The same definition appears in DBCONF_DOC. Both
                            ' pad with trailing spaces up to 50 characters.
                            row(0) = "REPORTE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' PUESTO is numeric(18, 0) here. In the ABCP table DBTABPASS a column
                            ' of the same name is int, so values above 2,147,483,647 fit here but
                            ' not there.
                            row(0) = "PUESTO" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' BLQXMES and REPBLQ are fixed-width char columns: a one-character
                            ' value in BLQXMES reads back as that character plus one space.
                            row(0) = "BLQXMES" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REPBLQ" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            '2/10/2018 CONCATENAR LAS PARAMETROS PRO A PROOPC, PARAM PRO A PAROPC, PARAMOBSEC PRO A PROOBG Y PARAMOBSEC PRO A PAROBG
                            row = dtESTRUCTURA_.NewRow()
                            ' char(1000) pads every stored value to 1000 characters, so a short
                            ' value still reads back with a long run of trailing spaces. PROOBG
                            ' below has the same definition.
                            row(0) = "PROOPC" : row(1) = "char" : row(2) = " (1000) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' PAROPC takes SQL_Latin1_General_CP1_CI_AS while PROOPC above takes
                            ' Traditional_Spanish_CI_AS. A query that compares or concatenates the
                            ' two columns directly raises a collation conflict unless one side is
                            ' given an explicit COLLATE clause. The same pairing holds for PROOBG
                            ' and PAROBG.
                            row(0) = "PAROPC" : row(1) = "char" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PROOBG" : row(1) = "char" : row(2) = " (1000) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PAROBG" : row(1) = "char" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' BOOKVIRTUAL is NOT NULL with a default. When such a column is added
                            ' to a table with rows, SQL Server fills them with 0. The UPDATE
                            ' therefore repeats that value, and any later run resets every row to
                            ' 0. The statement writes the table as dbCONF_BLOQ, and the ESTATUS
                            ' row writes DBCONF_BLOQ. Both resolve to the same table only under a
                            ' case-insensitive database collation.
                            row(0) = "BOOKVIRTUAL" : row(1) = "int" : row(2) = " DEFAULT (0) NOT NULL" : row(3) = "UPDATE dbCONF_BLOQ SET BOOKVIRTUAL = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' AREATRABAJO and INTERNO are nullable bit columns with DEFAULT (0).
                            ' Existing rows would stay NULL after the column is added, and each
                            ' row's UPDATE sets them to 0, so after it runs the column holds 0 or
                            ' 1 rather than NULL in old rows.
                            row(0) = "AREATRABAJO" : row(1) = "bit" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE dbCONF_BLOQ SET AREATRABAJO = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "INTERNO" : row(1) = "bit" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE dbCONF_BLOQ SET INTERNO = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' The name is stored as "EXCEL " with a trailing space, while its
                            ' UPDATE names EXCEL without one. SQL text tolerates the space, but
                            ' code that compares value 0 with a column name read from the database
                            ' catalog must trim it to get a match.
                            row(0) = "EXCEL " : row(1) = "bit" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE dbCONF_BLOQ SET EXCEL = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' PARTIAL1 through PARTIAL5 all carry a trailing space in the name,
                            ' and are varchar(10) with no COLLATE clause. Without a COLLATE clause
                            ' a character column takes the database's default collation, which may
                            ' differ from the two collations written out elsewhere in this table.
                            row(0) = "PARTIAL1 " : row(1) = "varchar" : row(2) = " (10) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARTIAL2 " : row(1) = "varchar" : row(2) = " (10) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARTIAL3 " : row(1) = "varchar" : row(2) = " (10) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARTIAL4 " : row(1) = "varchar" : row(2) = " (10) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARTIAL5 " : row(1) = "varchar" : row(2) = " (10) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_DOC"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_DOC gets 11 columns, CVE_DOC being its identity. DBCONF_BLOQ,
                            ' DBDOC_CVE02, DBDOC_GRL01 and DBDOC_NUM03 each declare a CVE_DOC of
                            ' numeric(18, 0) NOT NULL, the same type as this identity.
                            row(0) = "CVE_DOC" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' smallint holds -32,768 to 32,767. TIPO_DOC is NOT NULL with no
                            ' default, so every insert must give it.
                            row(0) = "TIPO_DOC" : row(1) = "smallint" : row(2) = " NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DESC_DOC is char(20): values up to 20 characters, padded with spaces
                            ' to exactly 20 on read.
                            row(0) = "DESC_DOC" : row(1) = "char" : row(2) = " (20) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ULT_PASW" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ULT_ACC" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' ALTO_PNLENC is a whole number of up to 18 digits. It is nullable and
                            ' has no default.
                            row(0) = "ALTO_PNLENC" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REPORTE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' Value 2 and the UPDATE both end in a space, which SQL Server
                            ' ignores. The UPDATE sets every existing row to 0. The CVE_BLOQ
                            ' statement that follows depends on this one having run.
                            row(0) = "PLANTILLAPADRE" : row(1) = "int" : row(2) = " DEFAULT (0) NULL " : row(3) = "UPDATE DBCONF_DOC SET PLANTILLAPADRE = 0 " : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' If the statements run in row order, the PLANTILLAPADRE statement has
                            ' already set that column to 0 everywhere, so this one reaches every
                            ' row. Example: an existing row that got PLANTILLAPADRE NULL when the
                            ' column was added becomes 0 first, then CVE_BLOQ 0. Run in the other
                            ' order, NULL = 0 is not true and no row changes. CVE_BLOQ is int
                            ' here, numeric in DBCONF_BLOQ.
                            row(0) = "CVE_BLOQ" : row(1) = "int" : row(2) = " DEFAULT (0) NULL " : row(3) = "UPDATE DBCONF_DOC SET CVE_BLOQ = 0 WHERE PLANTILLAPADRE = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ESTATUS is char(1) here, as in DBCONF_BLOQ. DBCONF_REPORTES,
                            ' DBTAB_EST, DBCONF_NIVEL and DBEFCONF20 declare it nvarchar(2), which
                            ' stores 'A' unpadded.
                            row(0) = "ESTATUS" : row(1) = "char" : row(2) = " (1) DEFAULT('A') COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBCONF_DOC SET ESTATUS = 'A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' COMMON_TEMPLATE is int with DEFAULT(0) but no UPDATE, so rows
                            ' present before the column is added keep NULL. DBCONF_REPORTES
                            ' declares a column of the same name as bit and does carry an UPDATE.
                            row(0) = "COMMON_TEMPLATE" : row(1) = "int" : row(2) = " DEFAULT(0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_REPORTES"
                            row = dtESTRUCTURA_.NewRow()
                            ' decimal and numeric are the same type in SQL Server, so decimal(18,
                            ' 0) here behaves like the numeric(18, 0) identity columns of the
                            ' other tables.
                            row(0) = "ID" : row(1) = "decimal" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' NOMBRE uses SQL_Latin1_General_CP1_CI_AS, as do all the character
                            ' columns of DBCONF_REPORTES.
                            row(0) = "NOMBRE" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            '13/05/2013
                            row = dtESTRUCTURA_.NewRow()
                            ' text has no length limit but cannot be compared with = or sorted.
                            ' Queries must use LIKE or IS NULL on it, or first CONVERT it to
                            ' nvarchar or varchar. The three SENTENCIASQL columns below are text
                            ' as well and follow the same rule.
                            row(0) = "CADENA" : row(1) = "text" : row(2) = " COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' BASICO and REPORTEX are nullable bits with no default and no UPDATE,
                            ' so they read NULL until something sets them.
                            row(0) = "BASICO" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SENTENCIASQL" : row(1) = "text" : row(2) = " COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SENTENCIASQL2" : row(1) = "text" : row(2) = " COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SENTENCIASQL3" : row(1) = "text" : row(2) = " COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            'FIN 03/05/2013
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REPORTEX" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' TABLERO has DEFAULT(0) but no UPDATE, so only rows inserted after
                            ' the column exists get 0. DBCONF_NIVEL also has a TABLERO column of
                            ' type int.
                            row(0) = "TABLERO" : row(1) = "int" : row(2) = " DEFAULT(0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' STOREDPROC defaults to an empty string, not NULL, for rows inserted
                            ' without it. Rows present before the column is added stay NULL, since
                            ' no UPDATE is given.
                            row(0) = "STOREDPROC" : row(1) = "nvarchar" : row(2) = " (50) DEFAULT('') COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' nvarchar(2) holds 'A' without padding. Every existing row is set to
                            ' 'A' by the UPDATE, with no WHERE clause.
                            row(0) = "ESTATUS" : row(1) = "nvarchar" : row(2) = " (2) DEFAULT('A') COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE dbCONF_REPORTES SET ESTATUS = 'A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '19/NOV/2013
                            row = dtESTRUCTURA_.NewRow()
                            ' As a bit, COMMON_TEMPLATE accepts only 0, 1 or NULL. Any nonzero
                            ' value written to it is stored as 1. The int column of the same name
                            ' in DBCONF_DOC keeps the full number.
                            row(0) = "COMMON_TEMPLATE" : row(1) = "bit" : row(2) = " DEFAULT (0) NULL " : row(3) = "UPDATE dbCONF_REPORTES SET COMMON_TEMPLATE = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_VARIABLESX"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_VARIABLESX gets 15 columns. An int type takes no precision,
                            ' so value 2 begins directly with " IDENTITY". The identity counts up
                            ' to 2,147,483,647.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "VARIABLE" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRIPCION" : row(1) = "nvarchar" : row(2) = " (60) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO_DATO" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABLADATO" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COMPARATIVO" : row(1) = "nvarchar" : row(2) = " (30) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DEFVALUE is nvarchar(1000) here but nvarchar(50) in the three DBDOC
                            ' tables. A value copied from here into one of those longer than 50
                            ' characters fails on insert.
                            row(0) = "DEFVALUE" : row(1) = "nvarchar" : row(2) = " (1000) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_CONF" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HELPID" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ENVIRONMENTVARIABLE" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Obligatorio, SoloLectura, FiltroPadre and AyudaMultiple keep their
                            ' mixed case. SQL Server matches column names through the database
                            ' collation, so under a case-insensitive one OBLIGATORIO names the
                            ' same column, but an ordinary .NET string comparison against a
                            ' catalog name is case-sensitive.
                            row(0) = "Obligatorio" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SoloLectura" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FiltroPadre" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "AyudaMultiple" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                        Case "DBDOC_CVE02"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBDOC_CVE02 gets 31 columns, and 8 of them carry an UPDATE. Much of
                            ' its list is shared with DBDOC_GRL01 and DBDOC_NUM03, so a change to
                            ' a shared column usually needs making in all three branches.
                            row(0) = "ID_CVE02" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' CVE_DOC is NOT NULL without default: each row must be given the
                            ' document key on insert.
                            row(0) = "CVE_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' CLAVE, NOM_COL, CMP_PADRE, CMP_FILTRO and CMP_BINDING are all
                            ' char(50) Traditional_Spanish_CI_AS, padded to 50 characters on read.
                            row(0) = "CLAVE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                            '15/04/2008
                            row = dtESTRUCTURA_.NewRow()
                            ' C_CLAVE and O_CLAVE come in this order here and in DBDOC_GRL01
                            ' (C_DATO, O_DATO). DBDOC_NUM03 lists O_NUM before C_NUM, which
                            ' matters only to code that reads columns by position.
                            row(0) = "C_CLAVE" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "O_CLAVE" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                            row = dtESTRUCTURA_.NewRow()
                            ' COORD_X and COORD_Y are smallint, -32,768 to 32,767.
                            ' DBCONF_ACCESODIREC uses int for its COORDX and COORDY.
                            row(0) = "COORD_X" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORD_Y" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' TIPO_SEC is char(1), holding one padded character.
                            row(0) = "TIPO_SEC" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDX_TAB" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' The UPDATE has no WHERE, so every existing row gets WIDTH 112,
                            ' overwriting widths already set. DBDOC_NUM03 has the same statement.
                            ' DBDOC_GRL01's WIDTH has none.
                            row(0) = "WIDTH" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "UPDATE DBDOC_CVE02 SET WIDTH=112" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOM_COL" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_PADRE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_FILTRO" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PLANTILLA" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '06/12/2007
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_BINDING" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "LLAVE" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_BNG" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' PASSWORD, TABPASSWORD and WEBSERVICE appear only in DBDOC_CVE02, not
                            ' in the other two DBDOC tables.
                            row(0) = "PASSWORD" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "OCULTO" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABPASSWORD" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "WEBSERVICE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' From UNICO on, most columns switch to SQL_Latin1_General_CP1_CI_AS,
                            ' while DOCUMENTACION and the columns after it go back to
                            ' Traditional_Spanish_CI_AS. Comparing a column of one group with one
                            ' of the other in a query raises a collation conflict unless COLLATE
                            ' is given.
                            row(0) = "UNICO" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' SOLOLECTURA is char(2) here and in DBDOC_GRL01, but char(1) in
                            ' DBDOC_NUM03. A two-character value copied into NUM03 would be
                            ' rejected.
                            row(0) = "SOLOLECTURA" : row(1) = "char" : row(2) = " (2) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' The UPDATE stores the character '0', not the number 0, in a char(1)
                            ' column. Code reading CMPBASE and REL_DEF gets the string "0".
                            row(0) = "CMPBASE" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET CMPBASE='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REL_DEF" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET REL_DEF='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' For each existing row the UPDATE builds 'CVE' plus the identity
                            ' value, for example ID_CVE02 7 giving 'CVE7'. The value is stored
                            ' padded with spaces to 50 characters. Rows inserted later are not
                            ' covered and stay NULL unless the insert sets NOMBRE.
                            row(0) = "NOMBRE" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET NOMBRE = 'CVE' + CONVERT(NVARCHAR(10), ID_CVE02)" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DOCUMENTACION" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' VALIDACIONESP and FUNCIONESP get '' in every existing row, so old
                            ' rows read as empty strings, not NULL. Rows inserted later without
                            ' these columns are still NULL, because neither column has a DEFAULT.
                            row(0) = "VALIDACIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET VALIDACIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FUNCIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET FUNCIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' 'No' is exactly two characters, the full width of this nvarchar(2).
                            ' A longer value such as 'Yes' would be rejected.
                            row(0) = "FUNCIONAUTOMATICA" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET FUNCIONAUTOMATICA='No'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DEFVALUE gets both a DEFAULT('') for future inserts and an UPDATE
                            ' for existing rows. It is the only one of the four columns just above
                            ' that reads as an empty string in new rows too.
                            row(0) = "DEFVALUE" : row(1) = "nvarchar" : row(2) = " (50) DEFAULT('') COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_CVE02 SET DEFVALUE=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBDOC_GRL01"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBDOC_GRL01 gets 32 columns. Of these, LONGITUD and MULTIPLE appear
                            ' only in this DBDOC table, and HOURTYPE only in this table in the
                            ' whole file.
                            row(0) = "ID_DATO01" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' DATO_GEN is char(50), Traditional_Spanish_CI_AS, padded on read.
                            row(0) = "DATO_GEN" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            'CAMBIAR LOS CAMPOS F_NUM A F_OBS VBFA CAMBIA MESSAGE DE 1 EN 1 UPDATE DBDOC_GRL01 SET NOMBRE='FHA' + CONVERT(NVARCHAR(10),ID_DATO01) WHERE F_OBS='1'
                            row = dtESTRUCTURA_.NewRow()
                            ' F_OBS picks the prefix the NOMBRE UPDATE writes: rows with '0' get
                            ' 'TXT', rows with '1' get 'FHA'. Rows holding NULL or any other
                            ' character get neither.
                            row(0) = "F_OBS" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "C_DATO" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "O_DATO" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORD_X" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORD_Y" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO_SEC" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' LONGITUD is smallint: up to 32,767.
                            row(0) = "LONGITUD" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDX_TAB" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Unlike DBDOC_CVE02 and DBDOC_NUM03, this WIDTH has no UPDATE, so
                            ' existing rows keep NULL.
                            row(0) = "WIDTH" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOM_COL" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_PADRE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_FILTRO" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PLANTILLA" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '06/12/2007
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_BINDING" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "LLAVE" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_BNG" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "OCULTO" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UNICO" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MULTIPLE is char(1), SQL_Latin1, with no default or UPDATE.
                            row(0) = "MULTIPLE" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SOLOLECTURA" : row(1) = "char" : row(2) = " (2) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMPBASE" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET CMPBASE='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REL_DEF" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET REL_DEF='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Value 3 holds two UPDATE statements separated only by a space. Sent
                            ' as one command text, SQL Server runs both in order. Example:
                            ' ID_DATO01 12 with F_OBS '0' becomes 'TXT12'. With F_OBS '1' it
                            ' becomes 'FHA12'. With F_OBS NULL, NOMBRE stays NULL.
                            row(0) = "NOMBRE" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET NOMBRE='TXT' + CONVERT(NVARCHAR(10), ID_DATO01) WHERE F_OBS='0' UPDATE DBDOC_GRL01 SET NOMBRE='FHA' + CONVERT(NVARCHAR(10), ID_DATO01) WHERE F_OBS='1'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '09/06/2016
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DOCUMENTACION" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "VALIDACIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET VALIDACIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FUNCIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET FUNCIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FUNCIONAUTOMATICA" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET FUNCIONAUTOMATICA='No'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DEFVALUE" : row(1) = "nvarchar" : row(2) = " (50) DEFAULT('') COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_GRL01 SET DEFVALUE=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '29/04/2021
                            row = dtESTRUCTURA_.NewRow()
                            ' HOURTYPE is a bit defaulting to 0, and its UPDATE sets every
                            ' existing row to 0.
                            row(0) = "HOURTYPE" : row(1) = "bit" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE DBDOC_GRL01 SET HOURTYPE = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBDOC_NUM03"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBDOC_NUM03 gets 32 columns. VALIDA, FORMULA, LETRA, ORDENCALCULO
                            ' and LINKVISTA appear only in this DBDOC table.
                            row(0) = "ID_NUM" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DATO_NUM is char(50), a padded text column even though the table's
                            ' other keys are numeric.
                            row(0) = "DATO_NUM" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "O_NUM" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "C_NUM" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORD_X" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORD_Y" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO_SEC" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDX_TAB" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Same unconditional reset as in DBDOC_CVE02: every existing row gets
                            ' WIDTH 112.
                            row(0) = "WIDTH" : row(1) = "smallint" : row(2) = " NULL" : row(3) = "UPDATE DBDOC_NUM03 SET WIDTH=112" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOM_COL" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "VALIDA" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_PADRE" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_FILTRO" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PLANTILLA" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '06/12/2007
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMP_BINDING" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "LLAVE" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_BNG" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "OCULTO" : row(1) = "char" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '20/01/2011
                            row = dtESTRUCTURA_.NewRow()
                            ' FORMULA is char(100), SQL_Latin1, padded to 100 characters on read.
                            row(0) = "FORMULA" : row(1) = "char" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "LETRA" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' ORDENCALCULO is numeric(18, 0), nullable, with no default.
                            row(0) = "ORDENCALCULO" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' char(1) here, unlike the char(2) SOLOLECTURA of DBDOC_CVE02 and
                            ' DBDOC_GRL01.
                            row(0) = "SOLOLECTURA" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CMPBASE" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET CMPBASE='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "REL_DEF" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET REL_DEF='0'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Builds 'NUM' plus the identity for every existing row: ID_NUM 3
                            ' gives 'NUM3', padded to 50 characters.
                            row(0) = "NOMBRE" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET NOMBRE='NUM' + CONVERT(NVARCHAR(10), ID_NUM)" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '09/06/2016
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DOCUMENTACION" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "VALIDACIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET VALIDACIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FUNCIONESP" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET FUNCIONESP=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FUNCIONAUTOMATICA" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET FUNCIONAUTOMATICA='No'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' LINKVISTA is int with DEFAULT (0), and its UPDATE sets every
                            ' existing row to 0. Value 2 and the statement both end in a space,
                            ' which SQL Server ignores.
                            row(0) = "LINKVISTA" : row(1) = "int" : row(2) = " DEFAULT (0) NULL " : row(3) = "UPDATE DBDOC_NUM03 SET LINKVISTA = 0 " : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' Same DEFVALUE definition and reset as in DBDOC_CVE02 and
                            ' DBDOC_GRL01.
                            row(0) = "DEFVALUE" : row(1) = "nvarchar" : row(2) = " (50) DEFAULT('') COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "UPDATE DBDOC_NUM03 SET DEFVALUE=''" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBMAESTRA"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBMAESTRA gets five columns.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' The UPDATE reads TAB_ENC, listed after CVE_BLOQ, so TAB_ENC must
                            ' already exist when it runs. SUBSTRING(TAB_ENC, 6, 10) takes
                            ' characters 6 to 15: a TAB_ENC of 'ABCDE42' padded to 50 gives '42'
                            ' plus spaces, which CONVERT turns into 42. If those characters are
                            ' not numeric, the CONVERT fails and the statement stops with an
                            ' error.
                            row(0) = "CVE_BLOQ" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "UPDATE dbMAESTRA SET CVE_BLOQ = CONVERT(integer, SUBSTRING(TAB_ENC, 6, 10))" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' TAB_ENC and TAB_DET are char(50), so any code parsing them gets
                            ' trailing spaces up to 50 characters.
                            row(0) = "TAB_ENC" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_DET" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBMULTIPLE"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBMULTIPLE gets eight columns, all character columns in
                            ' SQL_Latin1_General_CP1_CI_AS.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABLA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUM_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DATO to DATO4 are four nvarchar(500) columns, each holding up to 500
                            ' characters.
                            row(0) = "DATO" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DATO2" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DATO3" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DATO4" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBNOTAS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBNOTAS gets four columns.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABNAME" : row(1) = "char" : row(2) = " (40) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUM_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' NOTA is text: unlimited length, but not comparable with = and not
                            ' sortable without a CONVERT. DBNOTAS_CAMPO uses nvarchar(500) for its
                            ' NOTA instead.
                            row(0) = "NOTA" : row(1) = "text" : row(2) = " COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBREL_MULTIPLE"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBREL_MULTIPLE uses int throughout for its keys, where most EBOOK
                            ' tables use numeric(18, 0).
                            row(0) = "IDREL" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_BLOQ" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUM_DOC" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "AYUDA_BLOQ" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "AYUDA_DOC" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTAB_EST"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTAB_EST gets 19 columns. CLAVE is SQL_Latin1 while DESCRIP, TABNOM
                            ' and the CAMPO and HEADER columns are Traditional_Spanish, so
                            ' comparing CLAVE with any of them needs an explicit COLLATE.
                            row(0) = "TAB_ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CLAVE" : row(1) = "char" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRIP" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABNOM" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CAMPO1 to CAMPO4 and HEADER1 to HEADER4 are eight char(50) columns
                            ' with identical definitions.
                            row(0) = "CAMPO1" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO2" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO3" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO4" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HEADER1" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HEADER2" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HEADER3" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HEADER4" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' BLQMULTI is int defaulting to 0, and its UPDATE sets every existing
                            ' row to 0.
                            row(0) = "BLQMULTI" : row(1) = "int" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE dbTAB_EST SET BLQMULTI = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' Here COLLATE comes before DEFAULT, the reverse of the ESTATUS rows
                            ' in DBCONF_BLOQ and DBCONF_DOC. Code that compares value 2 across
                            ' tables as strings sees a difference.
                            row(0) = "ESTATUS" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS DEFAULT ('A') NULL" : row(3) = "UPDATE dbTAB_EST SET ESTATUS = 'A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '26/08/2010
                            row = dtESTRUCTURA_.NewRow()
                            ' SERVIDOR is varchar, non-Unicode, while BASEDATOS, USUARIO, PASSWORD
                            ' and TIPOBD are nvarchar(20). A value over 20 characters in any of
                            ' those four is rejected on insert.
                            row(0) = "SERVIDOR" : row(1) = "varchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "BASEDATOS" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USUARIO" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PASSWORD" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPOBD" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            'FIN 26/08/2010

                        Case "DBIDRELACIONAL"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBIDRELACIONAL gets 12 columns. NUM_DOC, ENC_DET and DATO are NOT
                            ' NULL with no default, so each insert must supply all three.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_AYUDA" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO_AYUDA" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' ENC_DETAYUDA and CVE_BLOQ are nullable numeric(18, 0). Value 2 ends
                            ' in a space, which has no effect in SQL.
                            row(0) = "ENC_DETAYUDA" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO_AYUDA" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_BLOQ" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TAB_BLOQ" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUM_DOC" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPOSEC" : row(1) = "char" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ENC_DET" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO" : row(1) = "char" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DATO" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBFILESUPLOADED"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBFILESUPLOADED gets 11 columns. ATTACHMENT_ID, FILENAME, FileSize
                            ' and FileData are NOT NULL, so an insert must give the last three
                            ' along with any optional ones.
                            row(0) = "ATTACHMENT_ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL  " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FILENAME" : row(1) = "nvarchar" : row(2) = " (255) COLLATE SQL_Latin1_General_CP1_CI_AS NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' real is a 4-byte floating type that stores whole numbers exactly
                            ' only up to 16,777,216. A file of 16,777,217 bytes may be recorded
                            ' one byte off.
                            row(0) = "FileSize" : row(1) = "real" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' image holds binary data up to 2,147,483,647 bytes. Being NOT NULL,
                            ' it requires the file content on every insert, unlike FILE01 in the
                            ' WELRAVIA table DBDBFILE01.
                            row(0) = "FileData" : row(1) = "image" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' getdate() gives the server's local date and time. The default
                            ' applies only when an insert omits UploadDate, so a supplied value,
                            ' even NULL, takes its place.
                            row(0) = "UploadDate" : row(1) = "datetime" : row(2) = " DEFAULT (getdate()) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ContentType" : row(1) = "nvarchar" : row(2) = " (30) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "Cve_Bloq" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "Enc_Det" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Usuario allows six characters. Longer user names are rejected with a
                            ' truncation error.
                            row(0) = "Usuario" : row(1) = "nvarchar" : row(2) = " (6) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TipoSec" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "Campo" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_TRANSFVIRTUAL"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_TRANSFVIRTUAL gets 12 columns, all named with a U prefix.
                            ' Apart from UID, all are nullable.
                            row(0) = "UID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UCVE_BLOQ" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USERVIDOR" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UUSUARIO" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UPASSWORD" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UDATABASE" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UTABLESCHEMA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UTABLE" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UKEYCOL" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "UTABEQUIV" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' USTOREDPROCEDURE allows 500 characters, ten times the nvarchar(50)
                            ' of the other text columns in this table.
                            row(0) = "USTOREDPROCEDURE" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' UAVANCEACT is a nullable int with no default.
                            row(0) = "UAVANCEACT" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_NIVEL"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_NIVEL gets eight columns, keyed by the IDTABLERO identity.
                            row(0) = "IDTABLERO" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COLUMNA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COL_DESCRI" : row(1) = "nvarchar" : row(2) = " (200) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ORDEN" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TABLERO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ESTATUS uses Traditional_Spanish while the table's other character
                            ' columns use SQL_Latin1, and its UPDATE sets every existing row to
                            ' 'A'.
                            row(0) = "ESTATUS" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS DEFAULT ('A') NULL" : row(3) = "UPDATE DBCONF_NIVEL SET ESTATUS = 'A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' OCULTAR is a bit defaulting to 0, and its UPDATE sets every existing
                            ' row to 0.
                            row(0) = "OCULTAR" : row(1) = "bit" : row(2) = " DEFAULT (0) NULL" : row(3) = "UPDATE DBCONF_NIVEL SET OCULTAR = 0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                        Case "DBEFCONF20"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBEFCONF20 gets 18 columns. Its ID definition carries PRIMARY KEY,
                            ' one of only two definitions in this function that do; the other is
                            ' FIElD12 of DBCAT_OBJ.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) PRIMARY KEY NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' DEPTO20, NUMEMP20, CVETIN20, MENU20, CVEBLOQ20, BLOQDET20 and
                            ' VISTADET20 are plain nullable int columns with no default.
                            row(0) = "DEPTO20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE20" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMREP20" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUMEMP20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVETIN20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MENU20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ESTATUS is Traditional_Spanish here, as in DBCONF_NIVEL, while the
                            ' rest of DBEFCONF20's text columns are SQL_Latin1.
                            row(0) = "ESTATUS" : row(1) = "nvarchar" : row(2) = " (2) COLLATE Traditional_Spanish_CI_AS DEFAULT ('A') NULL" : row(3) = "UPDATE DBEFCONF20 SET ESTATUS = 'A'" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FORREP20" : row(1) = "nvarchar" : row(2) = " (10) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVEBLOQ20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RUTAXLS20" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "XLSFORMATEADO20" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ATTACHFORMATEADO20 has no DEFAULT, only an UPDATE. Existing rows
                            ' become 0, but rows inserted later without this column stay NULL.
                            row(0) = "ATTACHFORMATEADO20" : row(1) = "bit" : row(2) = " NULL " : row(3) = "UPDATE DBEFCONF20 SET ATTACHFORMATEADO20=0" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PROCEDURE20" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "BLOQDET20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "VISTADET20" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COLNUMDOC20" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '28/08/2014
                            row = dtESTRUCTURA_.NewRow()
                            ' ALLOWZEROS defaults to 1 and its UPDATE sets 1, the only default of
                            ' 1 in this function. Any code that writes a new row and omits the
                            ' column gets 1, not 0.
                            row(0) = "ALLOWZEROS" : row(1) = "bit" : row(2) = " DEFAULT (1) NULL " : row(3) = "UPDATE DBEFCONF20 SET ALLOWZEROS = 1" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)


                        Case "DBCAT_OBJ"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCAT_OBJ gets 15 columns. FIElD12 is listed first because it
                            ' carries PRIMARY KEY, and the rest follow as 01 to 11 and 13 to 15. A
                            ' table created in row order therefore starts with FIElD12. As the key
                            ' it is NOT NULL and must be unique.
                            row(0) = "FIElD12" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS PRIMARY KEY NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' Every non-key FIElD column is nvarchar(100) SQL_Latin1 and nullable.
                            row(0) = "FIElD01" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD02" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD03" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD04" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD05" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD06" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD07" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD08" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD09" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD10" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD11" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' The sequence skips FIElD12, already defined above as the key.
                            row(0) = "FIElD13" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD14" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD15" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBNOTAS_CAMPO"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBNOTAS_CAMPO gets seven columns. CVE_BLOQ and NUM_DOC are int here,
                            ' narrower than the numeric(18, 0) used for similar keys in other
                            ' EBOOK tables.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_BLOQ" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUM_DOC" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CAMPO" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO_SEC" : row(1) = "char" : row(2) = " (1) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' RENGLON is a nullable int with no default.
                            row(0) = "RENGLON" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' NOTA is nvarchar(500) here, unlike the text NOTA of DBNOTAS, so it
                            ' can be compared with = and sorted directly.
                            row(0) = "NOTA" : row(1) = "nvarchar" : row(2) = " (500) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                        Case "DBFILESATTACH"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBFILESATTACH gets eight columns. Its FILENAME, FILESIZE, FILEDATA
                            ' and CONTENTTYPE repeat the definitions in DBFILESUPLOADED. The key
                            ' is named ID here, and the timestamp is ATTACHDATE.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL  " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FILENAME" : row(1) = "nvarchar" : row(2) = " (255) COLLATE SQL_Latin1_General_CP1_CI_AS NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' real size and NOT NULL image content carry the same limits as
                            ' FileSize and FileData in DBFILESUPLOADED.
                            row(0) = "FILESIZE" : row(1) = "real" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FILEDATA" : row(1) = "image" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ATTACHDATE" : row(1) = "datetime" : row(2) = " DEFAULT (getdate()) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CONTENTTYPE" : row(1) = "nvarchar" : row(2) = " (30) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' PROGRAMSEC and IDSEC are nullable.
                            row(0) = "PROGRAMSEC" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDSEC" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBEXCELIMPORTCONF"

                            row = dtESTRUCTURA_.NewRow()
                            ' DBEXCELIMPORTCONF gets ten columns, and every name carries a
                            ' trailing space. Value 2 here begins with a space and writes "(18,0)"
                            ' without a space after the comma. SQL parses this the same as "(18,
                            ' 0)", but string comparisons with other ID rows differ.
                            row(0) = "ID " : row(1) = "numeric" : row(2) = " (18,0) IDENTITY (1, 1) NOT NULL  " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_BLOQ " : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_DOC " : row(1) = "numeric" : row(2) = "(18, 0) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' HOJA_TRABAJO and the other text columns of this table have no
                            ' COLLATE clause, so they take the database's default collation.
                            row(0) = "HOJA_TRABAJO " : row(1) = "nvarchar" : row(2) = " (1000) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DES_BLOQ " : row(1) = "nvarchar" : row(2) = " (50) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' The type strings of ULT_IMPORT and the later rows carry leading or
                            ' trailing spaces, harmless in SQL text but significant to code that
                            ' matches value 1 against catalog type names without trimming.
                            row(0) = "ULT_IMPORT " : row(1) = " datetime " : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ULT_ARCHIVO " : row(1) = " nvarchar" : row(2) = " (1000) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' INC_COL, NOM_COL and TIP_COL are each nvarchar(20), nullable.
                            row(0) = "INC_COL " : row(1) = " nvarchar" : row(2) = " (20) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOM_COL " : row(1) = " nvarchar" : row(2) = " (20) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIP_COL " : row(1) = " nvarchar" : row(2) = " (20) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                    End Select

                Case "WELRAVIA"
                    ' Uppercased like the EBOOK branch, but these names only match when sistema is
                    ' "WELRAVIA". The same table name under another system returns a different
                    ' column list, or none at all.
                    Select Case UCase(tabla)
                        Case "JOINTIPOS"
                            ' JOINTIPOS gets nine columns. Its names match columns of DBDBFILE01
                            ' (suffix 01) and DBDBEXEC02 (suffix 02), but not every length does:
                            ' ARCHIVO01 is 80 here and 300 in DBDBFILE01, and DESCCT01 is 30 here
                            ' and 50 there.
                            row = dtESTRUCTURA_.NewRow()
                            ' Unlike the ID columns of the other WELRAVIA tables, this one has no
                            ' IDENTITY. Inserts must provide the ID value.
                            row(0) = "ID" : row(1) = "int" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' IDPADRE01 and TIPO01 are nullable int columns with no default.
                            row(0) = "IDPADRE01" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO01" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' An ARCHIVO01 value longer than 80 characters fits DBDBFILE01 but is
                            ' rejected here.
                            row(0) = "ARCHIVO01" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCCT01" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCLG01" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARAM01" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' RUTA02 and ICON02 repeat the nvarchar(80) definitions of DBDBEXEC02.
                            row(0) = "RUTA02" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ICON02" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBDBEXEC02"

                            row = dtESTRUCTURA_.NewRow()
                            ' DBDBEXEC02 gets four columns, with ID as an int identity.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' TIPO02 is text, nvarchar(10), not a number like TIPO01.
                            row(0) = "TIPO02" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RUTA02" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ICON02" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBDBFILE01"

                            row = dtESTRUCTURA_.NewRow()
                            ' DBDBFILE01 gets 15 columns. ICONO01 and FILE01 are binary, and the
                            ' rest describe the file and its audit data.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDPADRE01" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPO01" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ARCHIVO01 has no COLLATE clause here, so it takes the database
                            ' default collation, while the other text columns of this table use
                            ' Traditional_Spanish.
                            row(0) = "ARCHIVO01" : row(1) = "nvarchar" : row(2) = " (300) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCCT01" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCLG01" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARAM01" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ICONO01 is image: binary, nullable, not comparable with =.
                            row(0) = "ICONO01" : row(1) = "image" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' FHAALTA01, FHAMOD01 and FHAFILE01 are nullable datetimes with no
                            ' default, so the inserting code supplies each timestamp.
                            row(0) = "FHAALTA01" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHAMOD01" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Value 2 starts without a space, giving "nvarchar(50) NULL". This is
                            ' valid, but the text differs from the " (50)" style used elsewhere.
                            row(0) = "USRALTA01" : row(1) = "nvarchar" : row(2) = "(50) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USRMOD01" : row(1) = "nvarchar" : row(2) = "(50) NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHAFILE01" : row(1) = "datetime" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' FILELEN01 is int: up to 2,147,483,647, the same ceiling as the image
                            ' column's maximum size.
                            row(0) = "FILELEN01" : row(1) = "int" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' FILE01 is nullable, so a row may exist without file content, unlike
                            ' FileData in DBFILESUPLOADED.
                            row(0) = "FILE01" : row(1) = "image" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBNIVMEN00"

                            row = dtESTRUCTURA_.NewRow()
                            ' DBNIVMEN00 gets nine columns.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDPADRE00" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' CLAVES00, OPCION00 and DESCRI00 allow 10, 35 and 50 characters.
                            row(0) = "CLAVES00" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "OPCION00" : row(1) = "nvarchar" : row(2) = " (35) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRI00" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' ACTIVA00 is bit NOT NULL with no default, so every insert must give
                            ' 0 or 1 explicitly. ACCESO00 below is nullable.
                            row(0) = "ACTIVA00" : row(1) = "bit" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' SISTEM00 and PERMIT00 are nullable int columns with no default.
                            row(0) = "SISTEM00" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PERMIT00" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ACCESO00" : row(1) = "bit" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        ' Second copy of the DBBITACORA layout, used when sistema is WELRAVIA. It
                        ' differs from the EBOOK copy only in trailing spaces.
                        Case "DBBITACORA"

                            row = dtESTRUCTURA_.NewRow()
                            ' Because the definitions match except for trailing spaces, comparing
                            ' value 2 between the EBOOK and WELRAVIA lists as strings reports a
                            ' difference. Trim both sides before comparing.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USERBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORABITA" : row(1) = "nvarchar" : row(2) = " (14) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHABITA" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPOBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCBITA" : row(1) = "nvarchar" : row(2) = " (150) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NETBITA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONFIG99"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONFIG99 gets six columns, with IMAGEN as the only binary one.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIRECCION" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "EMPRESA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' NOMBREIMG holds up to 20 characters.
                            row(0) = "NOMBREIMG" : row(1) = "nvarchar" : row(2) = " (20) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '06/11/2012
                            row = dtESTRUCTURA_.NewRow()
                            ' IMAGEN is nullable image: binary data up to 2,147,483,647 bytes.
                            row(0) = "IMAGEN" : row(1) = "image" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBPERMITMENU"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBPERMITMENU, DBPPOSITIONMENU and DBGROUPMENU share one shape: an ID
                            ' identity, one key column, ID_ITEM and a bit named permiso. Only the
                            ' key column differs.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' INICPW is nvarchar(10) SQL_Latin1 here, while DBTABPASS under ABCP
                            ' declares INICPW as nvarchar(6) Traditional_Spanish. A direct
                            ' comparison of the two columns needs an explicit COLLATE, and values
                            ' over six characters fit only here.
                            row(0) = "INICPW" : row(1) = "nvarchar" : row(2) = "(10) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_ITEM" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            ' permiso is a nullable bit, so it has three states: 1, 0 and NULL.
                            ' Code testing for permission must decide how NULL counts.
                            row(0) = "permiso" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBPPOSITIONMENU"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBPPOSITIONMENU keys its items by CVEPUESS.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVEPUESS is nvarchar(6) with no COLLATE, so it takes the database
                            ' default. DBTABPUESS under ABCP declares it with Traditional_Spanish.
                            row(0) = "CVEPUESS" : row(1) = "nvarchar" : row(2) = "(6) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_ITEM" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "permiso" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBGROUPMENU"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBGROUPMENU keys its items by GROUP_NAME.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' GROUP_NAME is nvarchar(50) with the database default collation, as
                            ' is GROUP_NAME in the ABCP table DBGROUPS.
                            row(0) = "GROUP_NAME" : row(1) = "nvarchar" : row(2) = "(50) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ID_ITEM" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "permiso" : row(1) = "bit" : row(2) = " NULL" : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONF_ACCESODIREC"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONF_ACCESODIREC gets ten columns. Its character columns use
                            ' SQL_Latin1, and IDFILE, COORDX and COORDY are nullable int.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE" : row(1) = "nvarchar" : row(2) = "(50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRIPCION" : row(1) = "nvarchar" : row(2) = "(200) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "ARCHIVO" : row(1) = "nvarchar" : row(2) = "(200) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '15/09/2007
                            row = dtESTRUCTURA_.NewRow() 'se modifica nombre de campo para que coincida en los scripts
                            row(0) = "FILENAME" : row(1) = "nvarchar" : row(2) = "(50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PARAMETROS" : row(1) = "nvarchar" : row(2) = "(100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "IDFILE" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' COORDX and COORDY are int, wider than the smallint COORD_X and
                            ' COORD_Y of the EBOOK DBDOC tables.
                            row(0) = "COORDX" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COORDY" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' USUARIO is nvarchar(50), wider than the nvarchar(6) Usuario of
                            ' DBFILESUPLOADED.
                            row(0) = "USUARIO" : row(1) = "nvarchar" : row(2) = "(50) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                    End Select

                Case "ABCP"
                    ' As in the other branches, only UCase is applied to tabla and there is no
                    ' Case Else, so unknown ABCP table names return the empty table.
                    Select Case UCase(tabla)
                        Case "DBTEMAS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTEMAS has two columns. Its ID is numeric NOT NULL without
                            ' IDENTITY, so inserts must give the ID. The same holds for FALLAS__
                            ' and FOLFAL__.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DESSIS99 is nvarchar(30) here but nvarchar(100) in DBCONSIS99. A
                            ' description longer than 30 characters fits only there.
                            row(0) = "DESSIS99" : row(1) = "nvarchar" : row(2) = "(30) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "FALLAS__"
                            row = dtESTRUCTURA_.NewRow()
                            ' FALLAS__ gets 36 columns. Dates are smalldatetime, and each is
                            ' followed by a separate nvarchar(8) time column: FECHA___ and
                            ' HORA____, FHARES__ and HRARES__, FHALEC__ and HRALEC__, FHATRX__ and
                            ' HRATRX__, FHARXX__ and HRARXX__.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' FOLIO___, CVESIS__, SISREA__, STATUS__ and CVEPUE__ are float. float
                            ' stores whole numbers exactly up to 9,007,199,254,740,992, so =
                            ' comparisons on integer folios are reliable within that range.
                            row(0) = "FOLIO___" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVESIS__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' NOMSIS__, NOMREA__ and NOMBRE__ allow 30 characters each.
                            row(0) = "NOMSIS__" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "SISREA__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMREA__" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' INICIA__ and INIRES__ allow four characters each.
                            row(0) = "INICIA__" : row(1) = "nvarchar" : row(2) = " (4) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE__" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' TIPEVE__, STAREM__ and TIPRES__ are single-character nvarchar
                            ' columns.
                            row(0) = "TIPEVE__" : row(1) = "nvarchar" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DESCR1__ to DESCR5__ are five nvarchar(250) columns, up to 1250
                            ' characters in total.
                            row(0) = "DESCR1__" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCR2__" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCR3__" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCR4__" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCR5__" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' smalldatetime keeps dates to the minute. The separate HORA____
                            ' column stores the time as text of up to eight characters, and
                            ' nothing in the definitions keeps the two in step.
                            row(0) = "FECHA___" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORA____" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "STATUS__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "INIRES__" : row(1) = "nvarchar" : row(2) = " (4) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMRES__" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHARES__" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HRARES__" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' RESP1___ to RESP5___ mirror the DESCR columns: five nvarchar(250)
                            ' columns.
                            row(0) = "RESP1___" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RESP2___" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RESP3___" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RESP4___" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "RESP5___" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHALEC__" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HRALEC__" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CLIENT__ allows eight characters.
                            row(0) = "CLIENT__" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "STAREM__" : row(1) = "nvarchar" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHATRX__" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HRATRX__" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPRES__" : row(1) = "nvarchar" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHARXX__" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HRARXX__" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVEPUE__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "FOLFAL__"
                            row = dtESTRUCTURA_.NewRow()
                            ' FOLFAL__ gets three columns: an ID that inserts must supply, and two
                            ' float counters.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' NUMFOL__ and NUMFO2__ are float, with the same exact-integer range
                            ' as FOLIO___.
                            row(0) = "NUMFOL__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NUMFO2__" : row(1) = "float" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBAGENDA"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBAGENDA gets 11 columns. Its decimal(18, 0) identity behaves the
                            ' same as numeric(18, 0).
                            row(0) = "ID" : row(1) = "decimal" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIRECCION" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CIUDAD" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' TELEFONO and CELULAR allow 15 characters and FAX 20. Longer numbers
                            ' are rejected on insert.
                            row(0) = "TELEFONO" : row(1) = "nvarchar" : row(2) = " (15) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FAX" : row(1) = "nvarchar" : row(2) = " (20) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CELULAR" : row(1) = "nvarchar" : row(2) = " (15) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COMENTARIO" : row(1) = "nvarchar" : row(2) = " (250) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' USRREG is decimal(18, 0) and FHAREG datetime, both nullable with no
                            ' default, so the inserting code must fill them.
                            row(0) = "USRREG" : row(1) = "decimal" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHAREG" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' EMAIL allows 200 characters here, far more than the nvarchar(30)
                            ' EMAIL of DBTABPASS.
                            row(0) = "EMAIL" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCONSIS99"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCONSIS99 gets four columns: an identity and three nullable text
                            ' columns.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVESIS99 is nvarchar(10), text rather than the float CVESIS__ of
                            ' FALLAS__.
                            row(0) = "CVESIS99" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESSIS99" : row(1) = "nvarchar" : row(2) = " (100) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIRTRA99" : row(1) = "nvarchar" : row(2) = " (200) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBHELP_HH"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBHELP_HH and DBNOTA_NN below have identical layouts: identity ID,
                            ' FORMA and CONTROL at 25 characters, and DESCRIPCION at 80.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FORMA" : row(1) = "nvarchar" : row(2) = " (25) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CONTROL" : row(1) = "nvarchar" : row(2) = " (25) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRIPCION" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBMENSAJES"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBMENSAJES gets 16 columns, with a decimal(18, 0) identity ID.
                            row(0) = "ID" : row(1) = "decimal" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MTIPO__77 and MSTATUS77 are single-character nvarchar columns.
                            row(0) = "MTIPO__77" : row(1) = "nvarchar" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MSTATUS77" : row(1) = "nvarchar" : row(2) = " (1) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MCVEDES77 and MSENDER77 are nullable decimal(18, 0) values with no
                            ' default.
                            row(0) = "MCVEDES77" : row(1) = "decimal" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MNOMORI77" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MFHACAP77 is a datetime, while MHRACAP77 holds the time separately
                            ' as text of up to 15 characters.
                            row(0) = "MFHACAP77" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MHRACAP77" : row(1) = "nvarchar" : row(2) = " (15) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MFHAINI77 and MFHAFIN77 are nullable datetimes. Nothing in the
                            ' definitions requires the first to be earlier than the second.
                            row(0) = "MFHAINI77" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MFHAFIN77" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MLINEA177 to MLINEA577 are five nvarchar(80) columns, up to 400
                            ' characters in all.
                            row(0) = "MLINEA177" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MLINEA277" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MLINEA377" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MLINEA477" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MLINEA577" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "MSENDER77" : row(1) = "decimal" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' MCONFIRM77 is a nullable bit with no default, so unconfirmed rows
                            ' can read NULL rather than 0.
                            row(0) = "MCONFIRM77" : row(1) = "bit" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBNOTA_NN"
                            row = dtESTRUCTURA_.NewRow()
                            ' Same layout as DBHELP_HH, under its own table name.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FORMA" : row(1) = "nvarchar" : row(2) = " (25) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CONTROL" : row(1) = "nvarchar" : row(2) = " (25) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCRIPCION" : row(1) = "nvarchar" : row(2) = " (80) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBPERMISOS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBPERMISOS gets four columns. CVESIST here is int, as in
                            ' DBTABPERMIT, DBROLPERMIT and DBGROUPPERMIT, while DBTABSIST declares
                            ' CVESIST as nvarchar(6).
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PERMISO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESPERMIT" : row(1) = "nvarchar" : row(2) = " (70) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVESIST" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTABCHECA"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTABCHECA gets 11 columns, with text columns in
                            ' Traditional_Spanish.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' PASSBITA allows ten characters.
                            row(0) = "PASSBITA" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBRE" : row(1) = "nvarchar" : row(2) = " (70) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVETRABAJA" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CHECKIN and CHECKOUT are nvarchar(12) text, not datetime. Any
                            ' ordering or arithmetic on them works on the text.
                            row(0) = "CHECKIN" : row(1) = "nvarchar" : row(2) = " (12) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CHECKOUT" : row(1) = "nvarchar" : row(2) = " (12) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' TIPOBITA is int here, while the DBBITACORA lists declare it
                            ' numeric(18, 0).
                            row(0) = "TIPOBITA" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' DIABITA is a nullable datetime with no default.
                            row(0) = "DIABITA" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCBITA" : row(1) = "nvarchar" : row(2) = " (70) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NETIDBITA" : row(1) = "nvarchar" : row(2) = " (70) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVE_CAMP" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTABPASS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTABPASS gets 16 columns.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' INICPW allows six characters here, against ten in DBPERMITMENU.
                            row(0) = "INICPW" : row(1) = "nvarchar" : row(2) = " (6) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NOMBREPW" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' LOGIN and PASET allow ten characters each.
                            row(0) = "LOGIN" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PASET" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' PUESTO, NIVEL, DIAINI and DIAFIN are nullable int columns with no
                            ' default.
                            row(0) = "PUESTO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NIVEL" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAINI" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAFIN" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' HORAINI and HORAFIN are nvarchar(10) text, and DIAS nvarchar(7).
                            ' DBTABPUESS and DBGROUPS declare columns with these names and
                            ' lengths.
                            row(0) = "HORAINI" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORAFIN" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAS" : row(1) = "nvarchar" : row(2) = " (7) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' EMAIL allows 30 characters. Longer addresses are rejected with a
                            ' truncation error.
                            row(0) = "EMAIL" : row(1) = "nvarchar" : row(2) = " (30) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CODIGO" : row(1) = "nvarchar" : row(2) = " (20) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' IDJEFE is NOT NULL with DEFAULT 0, so inserts may omit it and get 0.
                            ' On adding the column to an existing table, SQL Server fills existing
                            ' rows with 0.
                            row(0) = "IDJEFE" : row(1) = "int" : row(2) = " DEFAULT 0 NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' Value 2 starts with two spaces, which SQL ignores. USAR_EMAIL is a
                            ' nullable int, not a bit, so any integer can be stored.
                            row(0) = "USAR_EMAIL" : row(1) = "int" : row(2) = "  NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTABPERMIT"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTABPERMIT gets four nullable int columns after its identity.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVEUSER" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVESIST" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PERMISO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTABPUESS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTABPUESS gets ten columns.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVEPUESS" : row(1) = "nvarchar" : row(2) = " (6) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESPUESS" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVEORIGEN, DIAS, HORAINI, HORAFIN, NIVEL, DIAINI and DIAFIN repeat
                            ' in DBGROUPS. There the text columns take the database default
                            ' collation, not Traditional_Spanish.
                            row(0) = "CVEORIGEN" : row(1) = "nvarchar" : row(2) = " (8) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAS" : row(1) = "nvarchar" : row(2) = " (7) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORAINI" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORAFIN" : row(1) = "nvarchar" : row(2) = " (10) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NIVEL" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAINI" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAFIN" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBTABSIST"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBTABSIST gets three columns.
                            row(0) = "ID" : row(1) = "int" : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVESIST is nvarchar(6) text here but int in DBPERMISOS, DBTABPERMIT,
                            ' DBROLPERMIT and DBGROUPPERMIT. A query joining these on CVESIST
                            ' converts one side implicitly and fails on any non-numeric key.
                            row(0) = "CVESIST" : row(1) = "nvarchar" : row(2) = " (6) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESSIST" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBROLPERMIT"
                            row = dtESTRUCTURA_.NewRow()
                            ' decimal(10, 0) allows ten digits, so this identity stops at
                            ' 9,999,999,999 where the numeric(18, 0) ones reach 18 digits.
                            row(0) = "ID" : row(1) = "decimal" : row(2) = "(10, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CVEPUES and CVESIST are NOT NULL with no default, so every role
                            ' permission row must name both.
                            row(0) = "CVEPUES" : row(1) = "int" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVESIST" : row(1) = "int" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PERMISO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBBITACORA"
                            row = dtESTRUCTURA_.NewRow()
                            ' Matches the WELRAVIA copy character for character, trailing spaces
                            ' included, so only the EBOOK list differs in its text.
                            row(0) = "ID" : row(1) = "numeric" : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USERBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORABITA" : row(1) = "nvarchar" : row(2) = " (14) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FHABITA" : row(1) = "smalldatetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "TIPOBITA" : row(1) = "numeric" : row(2) = "(18, 0) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DESCBITA" : row(1) = "nvarchar" : row(2) = " (150) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NETBITA" : row(1) = "nvarchar" : row(2) = " (50) COLLATE Traditional_Spanish_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCAT_SEC"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBCAT_SEC gets ten nvarchar(100) columns, FIElD01 to FIElD10. None
                            ' is NOT NULL, IDENTITY or a key, so the definitions allow duplicate
                            ' and entirely NULL rows.
                            row(0) = "FIElD01" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD02" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD03" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD04" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD05" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD06" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD07" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD08" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD09" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "FIElD10" : row(1) = "nvarchar" : row(2) = " (100) COLLATE SQL_Latin1_General_CP1_CI_AS NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBCOMMENTS"
                            row = dtESTRUCTURA_.NewRow()
                            ' The type is written " numeric " with spaces on both sides, so it
                            ' reads as " numeric (18, 0) IDENTITY ..." when joined with value 2.
                            ' SQL parses this, but a trimmed comparison with other type strings is
                            ' needed.
                            row(0) = "ID" : row(1) = " numeric " : row(2) = "(18, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' FOLIO is float and NOT NULL with no default, so each comment must be
                            ' given a folio on insert.
                            row(0) = "FOLIO" : row(1) = "float" : row(2) = " not NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' USER is a reserved word in T-SQL, so any statement naming this
                            ' column must write it as [USER] or in double quotes.
                            row(0) = "USER" : row(1) = "nvarchar" : row(2) = " (10) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' FECHA_ALTA is a nullable datetime with no default, and COMMENT below
                            ' allows 250 characters.
                            row(0) = "FECHA_ALTA" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "COMMENT" : row(1) = "nvarchar" : row(2) = " (250) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBGROUPS"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBGROUPS gets 13 columns, with text columns in the database default
                            ' collation.
                            row(0) = "ID" : row(1) = " int " : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' "nvarchar " carries a trailing space in value 1, as do several type
                            ' strings of this table.
                            row(0) = "GROUP_NAME" : row(1) = "nvarchar " : row(2) = " (50) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "GROUP_DESCRIPTION" : row(1) = "nvarchar" : row(2) = " (200) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' STATUS is NOT NULL with DEFAULT 0, so inserts may omit it and get 0.
                            row(0) = "STATUS" : row(1) = "int" : row(2) = " default 0 not NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            '19/07/2019
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVEORIGEN" : row(1) = "nvarchar " : row(2) = " (8) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAS" : row(1) = "nvarchar " : row(2) = " (7) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORAINI" : row(1) = "nvarchar " : row(2) = " (10) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "HORAFIN" : row(1) = "nvarchar " : row(2) = " (10) NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "NIVEL" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAINI" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "DIAFIN" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' CREATE_DATE and CREATE_USER are nullable with no default, so the
                            ' inserting code supplies them.
                            row(0) = "CREATE_DATE" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CREATE_USER" : row(1) = "int " : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBREL_GROUP_USER"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBREL_GROUP_USER gets six columns, pairing GROUP_ID with USER_ID.
                            row(0) = "ID" : row(1) = " int " : row(2) = " IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' GROUP_ID and USER_ID are nullable here, while DBGROUPPERMIT declares
                            ' GROUP_ID NOT NULL.
                            row(0) = "GROUP_ID" : row(1) = "int " : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "USER_ID" : row(1) = "int " : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            ' STATUS repeats the NOT NULL DEFAULT 0 definition of DBGROUPS.
                            row(0) = "STATUS" : row(1) = "int" : row(2) = " default 0 not NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CREATE_DATE" : row(1) = "datetime" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CREATE_USER" : row(1) = "int " : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                        Case "DBGROUPPERMIT"
                            row = dtESTRUCTURA_.NewRow()
                            ' DBGROUPPERMIT repeats DBROLPERMIT's layout, with GROUP_ID where
                            ' DBROLPERMIT has CVEPUES: a decimal(10, 0) identity, two NOT NULL int
                            ' keys and a nullable PERMISO.
                            row(0) = "ID" : row(1) = "decimal" : row(2) = "(10, 0) IDENTITY (1, 1) NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "GROUP_ID" : row(1) = "int" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "CVESIST" : row(1) = "int" : row(2) = " NOT NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)

                            row = dtESTRUCTURA_.NewRow()
                            row(0) = "PERMISO" : row(1) = "int" : row(2) = " NULL " : row(3) = "" : row(4) = ""
                            dtESTRUCTURA_.Rows.Add(row)
                    End Select
            End Select

            ' Reached only when no exception occurred. What comes back is the field itself,
            ' holding the rows of the branch taken, or none.
            Return dtESTRUCTURA_

        Catch ex As Exception
            ' The dialog is modal and blocks until dismissed. After it, execution reaches End
            ' Function without a Return, so the caller receives Nothing. Any rows added before the
            ' failure remain in dtESTRUCTURA_ until the next call clears them.
            System.Windows.Forms.MessageBox.Show("Error en la función GeneraStruct: " & ex.Message, "Error", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Function
End Class
