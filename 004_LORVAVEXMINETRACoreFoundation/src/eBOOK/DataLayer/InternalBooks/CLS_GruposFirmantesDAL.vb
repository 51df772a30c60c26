' Maps rows of the iGruposFirmantes book to CLS_GruposFirmantesInfo objects and back, reading with
' SQL built in this class and writing through Functions.InsertinBook and Functions.UpdateinBook.
' Every query formats HeaderTableName into its SQL, and that name is looked up through CLS_MAESTRA
' when the connection string is set, so an instance needs a connection string before any read,
' write or delete. Reads that return an object pass the found row through GetEntityObject(Row).
' Delete negates NUM_DOC instead of removing the row, and the listing and lookup-by-key queries
' keep only NUM_DOC > 0, so deleted rows drop out of them.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.DataAccess

Namespace eBOOK.DataLayer.InternalBooks

    Public Class CLS_GruposFirmantesDAL

        '***** Propiedades Privadas

        Private HeaderTableName As String = ""

        '***** Fin de Propiedades privadas

        '***** Constantes
        Public Const BookName As String = "iGruposFirmantes"
        '***** Fin de Constantes

        '***** Constructores 
        Public Sub New()

            '*** Si el elemento GLOBAL.CONFIG.SystemConnectionString está lleno 
            If [GLOBAL].CONFIG IsNot Nothing AndAlso
                Not String.IsNullOrEmpty([GLOBAL].CONFIG.SystemConnectionString) Then

                ' The connection string and the header table name are set together, and only when
                ' the global configuration has a system connection string. Otherwise
                ' ConnectionString is Nothing until a caller assigns it, which also looks up the
                ' table name in that database.
                m_connectionstring = [GLOBAL].CONFIG.SystemConnectionString

                Dim MaestraDAL As New CLS_MAESTRA
                ' The lookup object here gets no connection string of its own, unlike the setter
                ' and GetEntityObjects, which hand theirs over.
                HeaderTableName = MaestraDAL.GetHeaderTableName(BookName)

            End If

        End Sub
        '***** Fin de Constructores    

        '***** Propiedades
        Private m_connectionstring As String
        ''' <summary>
        ''' Assigning this re-resolves HeaderTableName against the new value, so changing it on a
        ''' live instance also changes which table later calls read and write.
        ''' </summary>
        Public Property ConnectionString() As String
            Get
                Return (Me.m_connectionstring)
            End Get
            Set(ByVal value As String)
                Me.m_connectionstring = value
                ' The lookup uses value directly, and the field was stored on the line above, so
                ' if the lookup throws, the new connection string is kept alongside the previous
                ' table name.
                HeaderTableName = New CLS_MAESTRA With {.ConnectionString = value}.GetHeaderTableName(BookName)
            End Set
        End Property
        '***** Fin de Propiedades

        '***** Métodos y funciones públicas

        Public Function GetEntityObject(ByVal Row As DataRow) As CLS_GruposFirmantesInfo
            ' A null row yields this default-filled object, not Nothing, so a caller can't detect
            ' a missing row from this overload's return value.
            Dim GruposFirmantes As New CLS_GruposFirmantesInfo
            If Row IsNot Nothing Then
                With GruposFirmantes
                    ' Columns that may be null are guarded with IsDBNull and keep the object's
                    ' defaults when null; a non-null value that CInt or CBool cannot convert
                    ' throws.
                    If Not IsDBNull(Row("NUM_DOC")) Then .Id = CInt(Row("NUM_DOC"))
                    ' Text columns skip the guard because DBNull.ToString gives "", so a null
                    ' Clave, Descripcion or Nombre becomes an empty string; surrounding spaces are
                    ' trimmed.
                    .Clave = Row("Clave").ToString.Trim
                    If Not IsDBNull(Row("OrdenJerarquico")) Then .OrdenJerarquico = CInt(Row("OrdenJerarquico"))
                    .Descripcion = Row("Descripcion").ToString.Trim
                    .Nombre = Row("Nombre").ToString.Trim
                    If Not IsDBNull(Row("CicloId")) Then .CicloId = CInt(Row("CicloId"))
                    If Not IsDBNull(Row("PasoFlujoTrabajo")) Then .PasoFlujoTrabajo = CInt(Row("PasoFlujoTrabajo"))
                    If Not IsDBNull(Row("FiltroId")) Then .FiltroId = CInt(Row("FiltroId"))
                    If Not IsDBNull(Row("DirDigitalizador")) Then .DirDigitalizador = CStr(Row("DirDigitalizador"))
                    If Not IsDBNull(Row("ActivarFirma")) Then .ActivarFirma = CBool(Row("ActivarFirma"))
                    If Not IsDBNull(Row("ActivarCancelar")) Then .ActivarCancelar = CBool(Row("ActivarCancelar"))
                    If Not IsDBNull(Row("ActivarDescartar")) Then .ActivarDescartar = CBool(Row("ActivarDescartar"))
                    If Not IsDBNull(Row("ActivarAnticipar")) Then .ActivarAnticipar = CBool(Row("ActivarAnticipar"))
                    If Not IsDBNull(Row("ActivarSustitucion")) Then .ActivarSustitucion = CBool(Row("ActivarSustitucion"))
                    ' Column DigiFileDelete fills property DeleteDigiFile; Insert and Update write
                    ' it back under the same column name.
                    If Not IsDBNull(Row("DigiFileDelete")) Then .DeleteDigiFile = CBool(Row("DigiFileDelete"))
                End With
            End If
            Return GruposFirmantes
        End Function

        ''' <summary>
        ''' Obtiene el universo de los registros de la tabla
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function GetEntityObject() As DataTable
            Dim SQL As String = ""
            ' num_doc > 0 leaves out rows deleted by Delete, which stores the number negated.
            SQL = String.Format("Select * from {0} where num_doc > 0", HeaderTableName)

            Return SqlHelper.ExecuteDatatable(SQL, ConnectionString)
        End Function
        Public Function GetEntityOjects(ByVal CicloId As Integer) As DataTable
            Dim SQL As String = ""
            ' CicloId is an Integer, so it is formatted in without quotes; for CicloId 7 the
            ' filter reads "num_doc > 0 and CicloId = 7".
            SQL = String.Format("Select * from {0} where num_doc > 0 and {1} = {2}", HeaderTableName, _
                                "CicloId", CicloId)

            Return SqlHelper.ExecuteDatatable(SQL, ConnectionString)
        End Function
        Public Function GetEntityObjects(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable

            Dim MaestraDAL As New CLS_MAESTRA With {.ConnectionString = ConnectionString}
            ' The second table name is resolved on this instance's connection string, so both
            ' tables of the join are looked up in the same database.
            Dim UsrAdmiSubgruposFirmantesHeaderTableName As String = MaestraDAL.GetHeaderTableName("iUsuariosFirmantes")
            ' Joins each group to rows of the iUsuariosFirmantes table through UF.IdGrupo =
            ' GF.NUM_DOC; since the WHERE clause tests UF columns, only groups with a user row
            ' matching Iniciales come back, one result row per matching user row. A null Iniciales
            ' searches for '' and single quotes are doubled, so O'Neil is sent as 'O''Neil'.
            Dim SQL As String = String.Format("SELECT * FROM {0} AS [GF] LEFT OUTER JOIN {1} AS [UF] ON UF.IdGrupo = GF.NUM_DOC
                                                WHERE GF.{2} = {3} AND UF.{4} = '{5}' AND GF.NUM_DOC > 0 AND UF.NUM_DOC > 0", _
                                                HeaderTableName, UsrAdmiSubgruposFirmantesHeaderTableName,
                                                "CicloId", CicloId, "Iniciales", If(Iniciales, "").Replace("'", "''"))
            Return SqlHelper.ExecuteDatatable(SQL, ConnectionString)
        End Function
        Public Function GetEntityObject(ByVal Clave As String) As CLS_GruposFirmantesInfo
            Dim SQL As String
            Dim GruposFirmantes As CLS_GruposFirmantesInfo = Nothing
            ' A null Clave searches for '', and single quotes are doubled the same way as in
            ' GetEntityObjects.
            SQL = String.Format("Select * from {0} where {1} = '{2}' and Num_Doc > 0 ", HeaderTableName, "Clave", If(Clave, "").Replace("'", "''"))
            Dim dr As DataTable = SqlHelper.ExecuteDatatable(SQL, ConnectionString)
            If dr IsNot Nothing AndAlso dr.Rows.Count > 0 Then
                ' Only the first row is mapped when several share the Clave; with no match the
                ' method returns Nothing.
                GruposFirmantes = GetEntityObject(dr.Rows(0))
            Else
            End If
            Return GruposFirmantes
        End Function
        ''' <summary>
        ''' Devuelve un objeto de la tabla con el identificador especificado
        ''' </summary>
        ''' <param name="Id">Identificador del elemento requerido</param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_GruposFirmantesInfo
            Dim SQL As String = ""
            ' Unlike the other reads this has no Num_Doc > 0 filter, so a deleted row can still be
            ' read by its negated number: after Delete(12), GetEntityObject(-12) finds it.
            SQL = String.Format("Select * from {0} where Num_Doc = {1} ", HeaderTableName, Id)

            Dim dt As DataTable = SqlHelper.ExecuteDatatable(SQL, ConnectionString)

            ' Returns Nothing when no row matches, unlike GetEntityObject(Row), which never
            ' returns Nothing.
            If dt Is Nothing OrElse dt.Rows.Count = 0 Then Return Nothing

            Return GetEntityObject(dt.Rows(0))

        End Function

        ''' <summary>
        ''' Agrega un registro a la tabla de datos
        ''' </summary>
        ''' <param name="GruposFirmantesInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>

        Public Function Insert(ByVal GruposFirmantesInfo As CLS_GruposFirmantesInfo) As Integer
            ' Stays 0 when the argument is Nothing, so a null input returns 0 without touching the
            ' database.
            Dim NewId As Integer
            If GruposFirmantesInfo IsNot Nothing Then
                With GruposFirmantesInfo
                    ' Id is not in the list; the returned key comes from InsertinBook. Column
                    ' names here must match those read in GetEntityObject(Row) and written in
                    ' Update.
                    Dim Fieldvalues As New System.Collections.Generic.List(Of Common.DataLayer.CLS_FieldValues)
                    Fieldvalues.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Clave))
                    Fieldvalues.Add(New CLS_FieldValues("OrdenJerarquico", .OrdenJerarquico, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("CicloId", .CicloId, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("PasoFlujoTrabajo", .PasoFlujoTrabajo, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("FiltroId", .FiltroId, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("DirDigitalizador", .DirDigitalizador, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarFirma", .ActivarFirma, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarCancelar", .ActivarCancelar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarDescartar", .ActivarDescartar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarAnticipar", .ActivarAnticipar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarSustitucion", .ActivarSustitucion, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("DigiFileDelete", .DeleteDigiFile, ModEnums.FieldType.SiNo))

                    ' Whatever InsertinBook returns is passed back to the caller unchanged.
                    NewId = Functions.InsertinBook(BookName, Fieldvalues, Nothing, ConnectionString)
                End With
            Else
            End If
            Return NewId
        End Function

        ''' <summary>
        ''' Modifica un registro en la tabla de datos
        ''' </summary>
        ''' <param name="GruposFirmantesInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Update(ByVal GruposFirmantesInfo As CLS_GruposFirmantesInfo) As Integer
            ' Stays 0 when the argument is Nothing, so a null input returns 0 without touching the
            ' database.
            Dim LastUpdate As Integer
            If GruposFirmantesInfo IsNot Nothing Then
                With GruposFirmantesInfo

                    ' The same fourteen columns in the same order as Insert; a new column has to
                    ' be added to both lists and to GetEntityObject(Row).
                    Dim Fieldvalues As New System.Collections.Generic.List(Of Common.DataLayer.CLS_FieldValues)
                    Fieldvalues.Add(New CLS_FieldValues("Clave", .Clave, ModEnums.FieldType.Clave))
                    Fieldvalues.Add(New CLS_FieldValues("OrdenJerarquico", .OrdenJerarquico, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("Descripcion", .Descripcion, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("CicloId", .CicloId, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("Nombre", .Nombre, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("PasoFlujoTrabajo", .PasoFlujoTrabajo, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("FiltroId", .FiltroId, ModEnums.FieldType.Numero))
                    Fieldvalues.Add(New CLS_FieldValues("DirDigitalizador", .DirDigitalizador, ModEnums.FieldType.Texto))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarFirma", .ActivarFirma, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarCancelar", .ActivarCancelar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarDescartar", .ActivarDescartar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarAnticipar", .ActivarAnticipar, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("ActivarSustitucion", .ActivarSustitucion, ModEnums.FieldType.SiNo))
                    Fieldvalues.Add(New CLS_FieldValues("DigiFileDelete", .DeleteDigiFile, ModEnums.FieldType.SiNo))

                    ' The target row is chosen by .Id, which GetEntityObject(Row) fills from
                    ' NUM_DOC; an object whose Id was never set passes its default.
                    LastUpdate = Functions.UpdateinBook(BookName, Fieldvalues, Nothing, .Id, ConnectionString)

                End With
            Else
            End If
            Return LastUpdate
        End Function
        ''' <summary>
        ''' Eliminar un grupo de firmantes
        ''' </summary>
        ''' <param name="Id"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Delete(ByVal Id As Integer) As Integer
            Dim SQL As String
            ' NUM_DOC 12 becomes -12 and @@RowCount returns 1; a second Delete(12) finds no row
            ' and returns 0. The update matches whatever number is given, so Delete(-12) turns -12
            ' back into 12.
            SQL = String.Format("Update {0} set num_doc = num_doc * -1 where num_doc = {1} select @@RowCount ", HeaderTableName, Id)
            ' The trailing SELECT makes the row count the scalar result, converted here with CInt.
            Return CInt(SqlHelper.ExecuteScalar(SQL, ConnectionString))

        End Function
        '***** Fin de Métodos y funciones Públicas

    End Class

End Namespace
