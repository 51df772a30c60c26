' Builds an in-memory description of twenty-one database tables and bundles them into one DataSet
' for a caller. The shared entry point creates an instance of the class and calls each private
' builder in a fixed order. Each builder fills a fresh typed schema table with one row per column,
' giving the column name, SQL Server type text, default value text, nullability, identity flag and
' an initialization query. Builders catch their own errors, show a message box and hand back
' Nothing, and the entry point turns any such Nothing into an overall Nothing result. No builder
' reads or writes shared state.
Imports System.Windows.Forms
Imports SQLCommon = LORVAVEX.EVRERA.Data.GeneralTables

Namespace ABCP
Public Class CLS_ABCPSTRUCT

    Private dtTableInfo As DataTable

#Region "Funciones REQUERIDAS"
    ''' <summary>
    ''' Returns all twenty-one layouts in one DataSet named "Welravia", or Nothing if any single
    ''' layout fails.
    ''' </summary>
    Public Shared Function getTableStruct() As DataSet
        ' The builders are instance methods, so an instance is needed to reach them. None of them
        ' touches instance fields, so nothing carries over from one call of this function to the
        ' next.
        Dim cls As CLS_ABCPSTRUCT = New CLS_ABCPSTRUCT

        ' Setting the implicit return variable first means every exit through the Catch block
        ' yields Nothing. Callers must test for Nothing rather than wait for an exception, because
        ' no exception leaves this function.
        getTableStruct = Nothing

        Try
            ' Table order inside the DataSet follows the order of the Add calls below, not the
            ' order the builders are written in the file. For example, dbTEMAS sits at index 0 and
            ' dbPROJECTPERMIT at index 20.
            Dim ds As New DataSet("Welravia")

            ' One variable is reused for every table. Each Add stores the reference in the DataSet
            ' before the variable is reassigned, so reusing it loses no table.
            Dim dt As DataTable
            ' If a builder fails, it has already shown its own message box and returned Nothing.
            ' The Add that follows then throws on the Nothing argument, which jumps to the Catch
            ' below. So a single failing layout produces two messages and stops the remaining
            ' builders from running.
            dt = cls.getStruct_dbTEMAS
            ' DataSet table names must be unique, so Add would also throw if two builders set the
            ' same TableName. A new builder therefore needs a name not already used by any of the
            ' twenty-one here.
            ds.Tables.Add(dt)

            dt = cls.getStruct_FALLAS__
            ds.Tables.Add(dt)

            ' FOLFAL__ is added straight after FALLAS__, so the two stay adjacent at indexes 1 and
            ' 2.
            dt = cls.getStruct_FOLFAL__
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbCONSIS99
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbHELP_HH
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbMENSAJES
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbNOTA_NN
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbPERMISOS
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbTABCHECA
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbTABPASS
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbTABPERMIT
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbTABPUESS
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbTABSIST
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbROLPERMIT
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbBITACORA
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbCAT_SEC
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbCOMMENTS
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbGROUPS
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbREL_GROUP_USER
            ds.Tables.Add(dt)

            dt = cls.getStruct_dbGROUPPERMIT
            ds.Tables.Add(dt)

            ' This table is added last even though its builder is written second in the region.
            ' Moving the call changes its index for any caller that reads tables by position.
            dt = cls.getStruct_dbPROJECTPERMIT
            ds.Tables.Add(dt)

            ' This line is reached only when all twenty-one Add calls succeed, so a caller never
            ' receives a partly filled DataSet.
            getTableStruct = ds
        Catch ex As Exception
            ' Shows the method in which the exception was raised together with its message, then
            ' falls through so the function returns Nothing. The dialog is modal, so this function
            ' does not return until the user dismisses it.
            MessageBox.Show("Error en la función CLS_ABCPSTRUCT.getTableStruct(" & ex.TargetSite.Name & "): " & ex.Message, "Error",
                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
#End Region


#Region " Estructura de tablas "

    ''' <summary>
    ''' Builds a two-column layout: an identity key and one nullable 30-character text column. Like
    ''' every builder below, it returns Nothing after showing a message box if any step throws,
    ''' which is how getTableStruct detects the failure.
    ''' </summary>
    Private Function getStruct_dbTEMAS() As SQLCommon.DatabaseSchemaDataTable
        ' Assigning to the function name sets the implicit return value. Nothing therefore stays
        ' in place unless the assignment at the end of the Try is reached.
        getStruct_dbTEMAS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            ' The TableName set here is the name the layout carries inside the DataSet, so it must
            ' differ from the other twenty names.
            dt.TableName = "dbTEMAS"

            ' Each statement line creates one row, fills all six column properties and appends it,
            ' so rows sit in the order the columns are listed. DefaultValue and InitializeQuery
            ' are written explicitly on every row rather than left unset.
            With dt
                ' numeric(18,0) holds whole numbers of up to 18 digits, so the largest key it can
                ' store is 999,999,999,999,999,999. This is the only non-null column and the only
                ' identity in the layout.
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' nvarchar(30) allows at most 30 characters, stored at two bytes each, so a full
                ' value takes 60 bytes.
                dr = .NewRow : dr.FieldName = "DESSIS99" : dr.SQLTypeName = "nvarchar(30)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            ' Only reached after both rows were appended without error.
            getStruct_dbTEMAS = dt
        Catch ex As Exception
            ' The message names this builder. After the user dismisses it, the function still
            ' returns Nothing.
            MessageBox.Show("getStruct_dbTEMAS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Layout with three required columns and no identity key: a 10-character text, an int and a
    ''' bit. None of its rows sets IsIdentity, so unlike most layouts here it has no automatically
    ''' numbered column.
    ''' </summary>
    Private Function getStruct_dbPROJECTPERMIT() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbPROJECTPERMIT = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbPROJECTPERMIT"

            With dt
                ' AllowNull False on all three rows means every stored row must supply a value for
                ' each of them.
                dr = .NewRow : dr.FieldName = "Iniciales" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "ProjectId" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' bit holds 0 or 1. With AllowNull False it has no third, null state.
                dr = .NewRow : dr.FieldName = "Permit" : dr.SQLTypeName = "bit" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbPROJECTPERMIT = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTEMAS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' The largest layout in the file, with an identity key followed by 35 nullable columns (36
    ''' rows in all). Five smalldatetime columns each have an nvarchar(8) column directly after
    ''' them. Numeric codes use float rather than an exact numeric type.
    ''' </summary>
    Private Function getStruct_FALLAS__() As SQLCommon.DatabaseSchemaDataTable
        getStruct_FALLAS__ = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "FALLAS__"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' float is an approximate 8-byte type. Whole numbers stay exact only up to 2^53,
                ' which is 9,007,199,254,740,992, so larger values stored here can lose digits.
                dr = .NewRow : dr.FieldName = "folio___" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesis__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nomsis__" : dr.SQLTypeName = "nvarchar(30)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "sisrea__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nomrea__" : dr.SQLTypeName = "nvarchar(30)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Four-character text. Both inicia__ and inires__ use this same width.
                dr = .NewRow : dr.FieldName = "inicia__" : dr.SQLTypeName = "nvarchar(4)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nombre__" : dr.SQLTypeName = "nvarchar(30)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "tipeve__" : dr.SQLTypeName = "nvarchar(1)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' descr1__ to descr5__ share the nvarchar(250) width. Together they allow up to
                ' 1,250 characters per row, and resp1___ to resp5___ further down repeat the same
                ' five-by-250 pattern.
                dr = .NewRow : dr.FieldName = "descr1__" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descr2__" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descr3__" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descr4__" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descr5__" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' smalldatetime stores time only to the minute and rounds away seconds. The column
                ' that follows is a separate 8-character text.
                dr = .NewRow : dr.FieldName = "fecha___" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "hora____" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "status__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "inires__" : dr.SQLTypeName = "nvarchar(4)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nomres__" : dr.SQLTypeName = "nvarchar(30)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Second date and text pair. It follows the same smalldatetime plus nvarchar(8)
                ' shape as fecha___ and hora____.
                dr = .NewRow : dr.FieldName = "fhares__" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "hrares__" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "resp1___" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "resp2___" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "resp3___" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "resp4___" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "resp5___" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Third of the five date and text pairs. The remaining two are fhatrx__/hratrx__
                ' and fharxx__/hrarxx__.
                dr = .NewRow : dr.FieldName = "fhalec__" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "hralec__" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "client__" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "starem__" : dr.SQLTypeName = "nvarchar(1)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "fhatrx__" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "hratrx__" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "tipres__" : dr.SQLTypeName = "nvarchar(1)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "fharxx__" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "hrarxx__" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Last row, so it is the last column in this layout. Rows appended after it extend
                ' the layout without shifting existing positions.
                dr = .NewRow : dr.FieldName = "cvepue__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            ' Returned only when all 36 rows were appended.
            getStruct_FALLAS__ = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_Fallas__ : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Three-column layout: an identity key plus two nullable float columns, which share the
    ''' exactness limit of float noted for FALLAS__.
    ''' </summary>
    Private Function getStruct_FOLFAL__() As SQLCommon.DatabaseSchemaDataTable
        getStruct_FOLFAL__ = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "FOLFAL__"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "numfol__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "numfo2__" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_FOLFAL__ = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_FolFal__ : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Four columns: an identity key and three nullable texts with widths of 10, 100 and 200
    ''' characters.
    ''' </summary>
    Private Function getStruct_dbCONSIS99() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbCONSIS99 = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbCONSIS99"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesis99" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "dessis99" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' The widest column in this layout. At two bytes per character, a full value takes
                ' 400 bytes.
                dr = .NewRow : dr.FieldName = "dirtra99" : dr.SQLTypeName = "nvarchar(200)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbCONSIS99 = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbCONSIS99 : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key plus three nullable texts of 25, 25 and 80 characters. dbNOTA_NN below
    ''' repeats exactly the same field list under another table name, so a change meant for both
    ''' must be made in both builders.
    ''' </summary>
    Private Function getStruct_dbHELP_HH() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbHELP_HH = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbHELP_HH"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "forma" : dr.SQLTypeName = "nvarchar(25)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "control" : dr.SQLTypeName = "nvarchar(25)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descripcion" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbHELP_HH = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbHELP_HH : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Thirty columns: an identity key and 29 nullable columns mixing text, decimal, datetime, bit
    ''' and int. Two columns use nvarchar(4000), the widest fixed nvarchar length SQL Server
    ''' accepts, while the other mlinea columns are 80 characters.
    ''' </summary>
    Private Function getStruct_dbMENSAJES() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbMENSAJES = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbMENSAJES"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mtipo__77" : dr.SQLTypeName = "nvarchar(1)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' decimal(18,0) has the same range as the numeric(18,0) identity keys: whole
                ' numbers of up to 18 digits. msender77 and MCIDCONFIRM77 use this type too.
                dr = .NewRow : dr.FieldName = "mcvedes77" : dr.SQLTypeName = "decimal(18,0)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mnomori77" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' datetime keeps time in steps of about 3 milliseconds, unlike the minute-level
                ' smalldatetime used in FALLAS__ and dbBITACORA. All three datetime columns in
                ' this layout share this precision.
                dr = .NewRow : dr.FieldName = "mfhacap77" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mhracap77" : dr.SQLTypeName = "nvarchar(15)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mfhaini77" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mfhafin77" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' At two bytes per character, a full 4000-character value takes 8,000 bytes, which
                ' is the in-row limit for a single nvarchar value.
                dr = .NewRow : dr.FieldName = "mlinea177" : dr.SQLTypeName = "nvarchar(4000)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mlinea277" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mlinea377" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mlinea477" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mlinea577" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "msender77" : dr.SQLTypeName = "decimal(18,0)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' A nullable bit has three possible states here: 0, 1 or NULL.
                dr = .NewRow : dr.FieldName = "mconfirm77" : dr.SQLTypeName = "bit" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "MCIDCONFIRM77" : dr.SQLTypeName = "decimal(18,0)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mAsunto" : dr.SQLTypeName = "nvarchar(500)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "mUbicacion" : dr.SQLTypeName = "nvarchar(500)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "ScheduleCode" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "ActivityId" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' The second nvarchar(4000) column, with the same 8,000-byte ceiling as mlinea177.
                dr = .NewRow : dr.FieldName = "HTMLField" : dr.SQLTypeName = "nvarchar(4000)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "DestinoMails" : dr.SQLTypeName = "nvarchar(150)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' IdHelp1 to IdHelp3 and Ayuda1 to Ayuda3 form two parallel triples: three int
                ' columns and three 150-character texts.
                dr = .NewRow : dr.FieldName = "IdHelp1" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "IdHelp2" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "IdHelp3" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "Ayuda1" : dr.SQLTypeName = "nvarchar(150)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "Ayuda2" : dr.SQLTypeName = "nvarchar(150)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "Ayuda3" : dr.SQLTypeName = "nvarchar(150)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "MHORAINI" : dr.SQLTypeName = "nvarchar(15)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Last column in this layout. It is int rather than bit, so it can hold values
                ' other than 0 and 1.
                dr = .NewRow : dr.FieldName = "FueEnviado" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbMENSAJES = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbMENSAJES : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same four fields, types and nullability as dbHELP_HH. Only the table name differs.
    ''' </summary>
    Private Function getStruct_dbNOTA_NN() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbNOTA_NN = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbNOTA_NN"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "forma" : dr.SQLTypeName = "nvarchar(25)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "control" : dr.SQLTypeName = "nvarchar(25)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descripcion" : dr.SQLTypeName = "nvarchar(80)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbNOTA_NN = dt
        Catch ex As Exception
            ' The message names this builder so the user can tell it apart from the identical
            ' dbHELP_HH layout.
            MessageBox.Show("getStruct_dbNOTA_NN : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key, two nullable int columns and a 70-character text. The cvesist column also
    ''' appears as int in dbTABPERMIT, dbROLPERMIT and dbGROUPPERMIT.
    ''' </summary>
    Private Function getStruct_dbPERMISOS() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbPERMISOS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbPERMISOS"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "permiso" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "despermit" : dr.SQLTypeName = "nvarchar(70)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesist" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbPERMISOS = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbPERMISOS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key and nine nullable columns, all text except tipobita, which is int. checkin
    ''' and checkout are 12-character text columns, not date types, so the column type itself does
    ''' not check that they hold dates.
    ''' </summary>
    Private Function getStruct_dbTABCHECA() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbTABCHECA = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbTABCHECA"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "passbita" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nombre" : dr.SQLTypeName = "nvarchar(70)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvetrabaja" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "checkin" : dr.SQLTypeName = "nvarchar(12)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "checkout" : dr.SQLTypeName = "nvarchar(12)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' tipobita and descbita also exist in dbBITACORA, where tipobita is numeric(18,0)
                ' and descbita is 150 characters wide. The same names therefore do not share types
                ' across the two layouts.
                dr = .NewRow : dr.FieldName = "tipobita" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descbita" : dr.SQLTypeName = "nvarchar(70)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "netidbita" : dr.SQLTypeName = "nvarchar(70)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cve_camp" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbTABCHECA = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTABCHECA : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Sixteen columns: an identity key and fifteen nullable columns. idjefe is the only column in
    ''' this layout whose DefaultValue text is not empty.
    ''' </summary>
    Private Function getStruct_dbTABPASS() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbTABPASS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbTABPASS"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Six-character text, the same width as cvepuess in dbTABPUESS and cvesist in
                ' dbTABSIST.
                dr = .NewRow : dr.FieldName = "inicpw" : dr.SQLTypeName = "nvarchar(6)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nombrepw" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "login" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "paset" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "puesto" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' nivel, diaini, diafin, horaini, horafin and dias reappear with the same types in
                ' dbTABPUESS and dbGROUPS.
                dr = .NewRow : dr.FieldName = "nivel" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diaini" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diafin" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horaini" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horafin" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Seven-character text. The same nvarchar(7) width is used for dias in dbTABPUESS
                ' and dbGROUPS.
                dr = .NewRow : dr.FieldName = "dias" : dr.SQLTypeName = "nvarchar(7)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "email" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "codigo" : dr.SQLTypeName = "nvarchar(20)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' dbGROUPS.status and dbREL_GROUP_USER.status pair "0" with AllowNull False. This
                ' column keeps the "0" text but stays nullable.
                dr = .NewRow : dr.FieldName = "idjefe" : dr.SQLTypeName = "int" : dr.DefaultValue = "0" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "usar_email" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            ' Returned only after all sixteen rows were appended.
            getStruct_dbTABPASS = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTABPASS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key plus three nullable ints: cveuser, cvesist and permiso. dbROLPERMIT uses the
    ''' same column types with cvepues in place of cveuser, and dbGROUPPERMIT uses group_id in that
    ''' place.
    ''' </summary>
    Private Function getStruct_dbTABPERMIT() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbTABPERMIT = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbTABPERMIT"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cveuser" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesist" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "permiso" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbTABPERMIT = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTABPERMIT : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key and nine nullable columns. From dias to diafin it holds the same six fields
    ''' as dbTABPASS, but in a different order, and cveorigen matches the nvarchar(8) column of the
    ''' same name in dbGROUPS.
    ''' </summary>
    Private Function getStruct_dbTABPUESS() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbTABPUESS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbTABPUESS"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Six-character text, matching the inicpw width in dbTABPASS.
                dr = .NewRow : dr.FieldName = "cvepuess" : dr.SQLTypeName = "nvarchar(6)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "despuess" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cveorigen" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "dias" : dr.SQLTypeName = "nvarchar(7)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horaini" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horafin" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nivel" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diaini" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diafin" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbTABPUESS = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTABPUESS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Three columns: an identity key, a 6-character text and a 50-character text. Here cvesist is
    ''' text, while the permission layouts declare a column of the same name as int.
    ''' </summary>
    Private Function getStruct_dbTABSIST() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbTABSIST = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbTABSIST"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesist" : dr.SQLTypeName = "nvarchar(6)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "dessist" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbTABSIST = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbTABSIST : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Same four-column shape as dbTABPERMIT, with all three non-key columns nullable. cvepues
    ''' takes the place of cveuser.
    ''' </summary>
    Private Function getStruct_dbROLPERMIT() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbROLPERMIT = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbROLPERMIT"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvepues" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesist" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "permiso" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbROLPERMIT = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbROLPERMIT : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key and six nullable columns. userbita and tipobita use numeric(18,0), the same
    ''' type as the identity keys, and the smalldatetime date sits next to a 14-character text.
    ''' </summary>
    Private Function getStruct_dbBITACORA() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbBITACORA = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbBITACORA"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "userbita" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horabita" : dr.SQLTypeName = "nvarchar(14)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' smalldatetime keeps only minutes, so the 14-character horabita text is the only
                ' other time-related column in this layout.
                dr = .NewRow : dr.FieldName = "fhabita" : dr.SQLTypeName = "smalldatetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "tipobita" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "descbita" : dr.SQLTypeName = "nvarchar(150)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "netbita" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbBITACORA = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbBITACORA : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' One of only two layouts without an ID row, the other being dbPROJECTPERMIT. It has ten
    ''' nullable nvarchar(100) columns, named field01 to field10, and none is flagged as identity,
    ''' so a full row holds up to 1,000 characters.
    ''' </summary>
    Private Function getStruct_dbCAT_SEC() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbCAT_SEC = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbCAT_SEC"

            With dt
                ' The ten rows differ only in FieldName. Adding another means repeating this line
                ' with a new name, and its position sets its column order.
                dr = .NewRow : dr.FieldName = "field01" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field02" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field03" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field04" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field05" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field06" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field07" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field08" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field09" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "field10" : dr.SQLTypeName = "nvarchar(100)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbCAT_SEC = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbCAT_SEC : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Five columns: an identity key, a required float folio, then three nullable fields. folio is
    ''' the only non-key column in this layout declared NOT NULL.
    ''' </summary>
    Private Function getStruct_dbCOMMENTS() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbCOMMENTS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbCOMMENTS"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' A required float. Whole numbers above 2^53 cannot all be stored exactly in this
                ' column.
                dr = .NewRow : dr.FieldName = "folio" : dr.SQLTypeName = "float" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "user" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' datetime, with the same roughly 3-millisecond steps as the dbMENSAJES date
                ' columns.
                dr = .NewRow : dr.FieldName = "fecha_alta" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "comment" : dr.SQLTypeName = "nvarchar(250)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbCOMMENTS = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbCOMMENTS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Thirteen columns: an identity key, name and description texts, a required int status, the
    ''' scheduling fields shared with dbTABPUESS, and a creation date and user.
    ''' </summary>
    Private Function getStruct_dbGROUPS() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbGROUPS = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbGROUPS"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "group_name" : dr.SQLTypeName = "nvarchar(50)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "group_description" : dr.SQLTypeName = "nvarchar(200)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' status is NOT NULL and carries "0" as its default text. dbREL_GROUP_USER uses
                ' the same pair for its own status column.
                dr = .NewRow : dr.FieldName = "status" : dr.SQLTypeName = "int" : dr.DefaultValue = "0" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cveorigen" : dr.SQLTypeName = "nvarchar(8)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "dias" : dr.SQLTypeName = "nvarchar(7)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horaini" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "horafin" : dr.SQLTypeName = "nvarchar(10)" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "nivel" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diaini" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "diafin" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' create_date and create_user are repeated with identical types in
                ' dbREL_GROUP_USER.
                dr = .NewRow : dr.FieldName = "create_date" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "create_user" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbGROUPS = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbGROUPS : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Six columns holding a group_id and a user_id, both nullable ints, plus a required status and
    ''' creation fields typed as in dbGROUPS.
    ''' </summary>
    Private Function getStruct_dbREL_GROUP_USER() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbREL_GROUP_USER = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbREL_GROUP_USER"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "group_id" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "user_id" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                ' Same NOT NULL status with default text "0" as in dbGROUPS, so the two layouts
                ' stay aligned on this column.
                dr = .NewRow : dr.FieldName = "status" : dr.SQLTypeName = "int" : dr.DefaultValue = "0" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "create_date" : dr.SQLTypeName = "datetime" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "create_user" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            getStruct_dbREL_GROUP_USER = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbREL_GROUP_USER : " & ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' An identity key, then group_id and cvesist as required ints and permiso as a nullable int.
    ''' Unlike dbTABPERMIT and dbROLPERMIT, group_id and cvesist here may not be null.
    ''' </summary>
    Private Function getStruct_dbGROUPPERMIT() As SQLCommon.DatabaseSchemaDataTable
        getStruct_dbGROUPPERMIT = Nothing
        Try

            Dim dt As SQLCommon.DatabaseSchemaDataTable
            Dim dr As SQLCommon.DatabaseSchemaRow

            dt = New SQLCommon.DatabaseSchemaDataTable
            dt.TableName = "dbGROUPPERMIT"

            With dt
                dr = .NewRow : dr.FieldName = "ID" : dr.SQLTypeName = "numeric(18,0)" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = True : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "group_id" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "cvesist" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = False : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
                dr = .NewRow : dr.FieldName = "permiso" : dr.SQLTypeName = "int" : dr.DefaultValue = "" : dr.AllowNull = True : dr.IsIdentity = False : : dr.InitializeQuery = "" : .Rows.Add(dr)
            End With

            ' Returned only when all four rows were appended, completing the twenty-first layout
            ' that getTableStruct expects.
            getStruct_dbGROUPPERMIT = dt
        Catch ex As Exception
            MessageBox.Show("getStruct_dbGROUPPERMIT : " & ex.Message)
        End Try

    End Function


#End Region


End Class
End Namespace
