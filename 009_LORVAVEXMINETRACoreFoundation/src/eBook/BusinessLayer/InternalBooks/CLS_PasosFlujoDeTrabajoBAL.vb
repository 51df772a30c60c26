Option Strict Off
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Business layer for the iPasosFlujoDeTrabajo book, which holds the steps of a signing cycle.
    ''' Most members forward to m_ObjectDAL. The lookup members wrap their errors and build a fresh
    ''' DAL on every call.
    ''' </summary>
    Public Class CLS_PasosFlujoDeTrabajoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook


#Region "Constantes Ampliadas"


        ''' <summary>
        ''' Nombre del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_BookName As String = "iPasosFlujoDeTrabajo"

        ''' <summary>
        ''' Descripcion del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_BookDescription As String = "Configuración de los Pasos del Flujo de Trabajo."


        ''' <summary>
        ''' Version del libro que se esta construyendo.
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_Version As String = "4.0.9.8"

        ''' <summary>
        ''' SubSet de Pasos del FT
        ''' </summary>
        ''' <remarks></remarks>
        Public Const SubSetName As String = "SubSet-iPasosFlujoDeTrabajo"

        ''' <summary>
        ''' Almacena el objeto de Acceso a Datos de este libro en particular.
        ''' </summary>
        ''' <remarks></remarks>
        Private m_ObjectDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL


        ''' <summary>
        ''' Establece el nombre fijo de la tabla de almacenamiento de informacion
        ''' </summary>
        ''' <remarks></remarks>
        Public Const m_FixedTableName As Boolean = True

#End Region


        ''' <summary>
        ''' m_ObjectDAL is created here. ConnectionString, GetEntityObject_dr, Save, Delete and the
        ''' help, filter and permission queries all go through this instance.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            m_ObjectDAL = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL
        End Sub


        ''' <summary>
        ''' Representa la Cadena de conexión del libro de datos.
        ''' </summary>
        ''' <value>Propiedad de Lectura/Escritura. La asignación de la propiedad SE DEBE REALIZAR ANTES DE LEER los datos.</value>
        ''' <returns>Propiedad de Lectura/Escritura. </returns>
        ''' <remarks>
        ''' La lectura retorna La cadena de conexión del libro de datos.
        ''' </remarks>
        Public Property ConnectionString() As String
            Get
                Return m_ObjectDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                m_ObjectDAL.ConnectionString = Value
            End Set
        End Property

#Region "Consulta de objetos"
        ''' <summary>
        ''' Each lookup in this region creates its own CLS_PasosFlujoDeTrabajoDAL instead of using
        ''' m_ObjectDAL. These lookups therefore do not go through the instance whose
        ''' ConnectionString this class sets.
        ''' </summary>
        Public Function GetEntityObject_dt(ByVal Id As Integer) As DataTable
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObject_dt(Id)

            Catch ex As Exception
                ' Any failure is written to the console and rethrown as a plain Exception whose
                ' message carries this prefix. The original exception is not attached as
                ' InnerException, so its type and stack trace do not reach the caller.
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        Public Function GetEntityObject_dt() As DataTable
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObject_dt()

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function


        ''' <summary>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </summary>
        ''' <param name="IdCiclo">Clave única en el libro de datos.</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </remarks>
        Public Function GetEntityObject(ByVal IdCiclo As Integer) As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObject(IdCiclo)

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </summary>
        ''' <param name="Id">Clave única en el libro de datos.</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </remarks>
        Public Function GetEntityObjectByNumDoc(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObjectByNumDoc(Id)

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </summary>
        ''' <param name="Paso">El orden actual del paso.</param>
        ''' <param name="IdCiclo">Clave única en el libro de datos.</param> 
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </remarks>
        Public Function GetEntityObjectByOrdenPaso(ByVal Paso As Integer, ByVal IdCiclo As Integer) As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObjectByOrdenPaso(Paso, IdCiclo)

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </remarks>
        Public Function GetEntityObject() As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
            Try
                Dim objDAL As LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL = _
                            New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_PasosFlujoDeTrabajoDAL

                Return objDAL.GetEntityObject()

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.GetEntityObject: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </summary>
        ''' <param name="row">Objeto DataRow.</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' Devuelve un objeto del tipo correspondiente con los datos extraidos del libro de datos.
        ''' </remarks>
        Public Function GetEntityObject_dr(ByVal row As DataRow) As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo
            Return m_ObjectDAL.GetEntityObject_dr(row)
        End Function


        ''' <summary>
        ''' Permite salvar o guardar los datos de un objeto en el libro de datos.
        ''' </summary>
        ''' <param name="EntityObject">Objeto que contiene los datos a salvar o guardar en libro de datos.</param>
        ''' <returns></returns>
        ''' <remarks>
        ''' Permite salvar o guardar los datos de un objeto en el libro de datos.
        ''' </remarks>
        Public Function Save(ByVal EntityObject As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo) As Integer
            ' idPaso stays 0 unless Insert or the update branch assigns it.
            Dim idPaso As Integer = 0

            Try

                ' A Nothing argument is rejected with an exception, which the Catch below rewraps
                ' with the Save prefix.
                If EntityObject Is Nothing Then Throw New Exception("No recibí el parámetro correcto para guardar los datos.")

                Dim saveobject As EntityObjects.InternalBooks.CLS_PasosFlujoDeTrabajoInfo = EntityObject

                ' Only an Id of exactly 0 inserts; any other value, negative ones included, is
                ' sent to Update. Unlike the menu button book, the Id returned by Insert is only
                ' returned and is not written back into EntityObject. Callers must take the return
                ' value to learn the new Id.
                If EntityObject.Id = 0 Then
                    idPaso = Me.m_ObjectDAL.Insert(EntityObject)
                Else
                    Me.m_ObjectDAL.Update(EntityObject)
                    ' saveobject refers to the same object as EntityObject, so this returns the Id
                    ' the caller passed in.
                    idPaso = saveobject.Id
                End If

                Return idPaso

            Catch ex As Exception
                Dim Message As String = String.Format("CLS_PasosFlujoDeTrabajoBAL.Save: {0}", ex.Message)

                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' Elimina del libro de datos el objeto que se identifica con el valor de la variable Id.
        ''' </summary>
        ''' <param name="Id"> Clave única en el libro de datos.</param>
        ''' <returns>Integer</returns>
        ''' <remarks></remarks>
        Public Function Delete(ByVal Id As Integer) As Integer
            ' There is no Try here, so data layer exceptions reach the caller unchanged, unlike
            ' the wrapped lookups above.
            Return Me.m_ObjectDAL.Delete(Id)
        End Function

#End Region

        ''' <summary>
        ''' Devuelve en un objeto DataTable los ciclos existentes en el libro de datos.
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Function GetSimpleHelpTable(ByVal CicloId As Integer) As DataTable
            Return m_ObjectDAL.GetSimpleHelpTable(CicloId)
        End Function
        Public Function GetFilterSimpleHelpTable(ByVal CicloId As Integer) As DataTable
            Return m_ObjectDAL.GetFilterSimpleHelpTable(CicloId)
        End Function

        Public Function GetFilterById(ByVal CicloId As Integer,
                                        ByVal FilterId As Integer) As DataTable
            Return m_ObjectDAL.GetFilterByID(CicloId, FilterId)
        End Function


        ''' <summary>
        ''' Devuelve todos los pasos de un ciclo definidos en el libro de datos para un grupo firmante
        ''' </summary>
        ''' <param name="GrupoFirmante"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetOrdenPasoById(ByVal GrupoFirmante As EntityObjects.InternalBooks.CLS_GruposFirmantesInfo) As DataTable
            Return m_ObjectDAL.GetOrdenPasoById(GrupoFirmante)
        End Function
        Public Function GetWorkFlowStep(ByVal Iniciales As String, ByVal CicloId As Integer) As DataTable
            Return Me.m_ObjectDAL.GetWorkFlowStep(Iniciales, CicloId)
        End Function

        Public Function GetGruposUsuario(ByVal Iniciales As String, ByVal CicloId As Integer) As DataTable
            Return Me.m_ObjectDAL.GetGruposUsuario(Iniciales, CicloId)
        End Function

        ''' <summary>
        ''' Returns the text of the firmasporrealizar string resource embedded in this assembly and
        ''' does not touch the data book.
        ''' </summary>
        Public Function GetResourceDoctosPorFirmar() As String

            Return My.Resources.firmasporrealizar

        End Function

        ''' <summary>
        ''' Devuelve un valor Boolean indicando si el ciclo tiene un digitalizador declarado en el paso seleccionado y si está activo.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDigitalizadorActive(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer) As Boolean
            Return m_ObjectDAL.GetDigitalizadorActive(IdCiclo, IdGrupo)
        End Function

        Public Function ValidateDigitGrupoUsuario(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer, ByVal IdDoc As Integer) As Boolean
            Return m_ObjectDAL.ValidateDigitGruposUsuario(IdCiclo, IdGrupo, IdDoc)
        End Function

        Public Function GetPermisoFirmaDigit(ByVal IdCiclo As Integer, ByVal IdGrupo As Integer) As Boolean
            Return m_ObjectDAL.GetPermisoFirmaDigit(IdCiclo, IdGrupo)
        End Function


#Region "Metodos o Funciones Generales"

        ''' <summary>
        ''' Metodo o Funcion que me devuelve el nombre del libro
        ''' </summary>
        ''' <value></value>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property


        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property


        ''' <summary>
        ''' Builds the template fields from comma-separated descriptors holding name, description,
        ''' type, length, base field and section. Split uses the comma, so no value may contain one
        ''' or every later column shifts.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Lista_De_Campos As List(Of String) = New List(Of String)
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "IdCiclo", "IdCiclo", "Clave", "50", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "ClavePaso", "ClavePaso", "Clave", "50", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "Nombre", "Nombre", "Texto", "500", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "Descripcion", "Descripcion", "Texto", "500", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "OrdenDelPaso", "OrdenDelPaso", "Numero", "0", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "PermiteImportarDocto", "PermiteImportarDocto", "Numero", "0", "0", "E"))
            Lista_De_Campos.Add(String.Format("{0},{1},{2},{3},{4},{5}", "DigitalizaParaFirmar", "DigitalizaParaFirmar", "Numero", "0", "0", "E"))

            Dim diccionario_campos As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim Field As CLS_Template_Fields
            ' column_Y accumulates the vertical position. It starts at 5 and gains
            ' column_Y_increment (20) before each field, so the seven fields land at Y 25, 45 … 145.
            ' Indice gains 5 before each field, which gives TabIndex 5 to 35 in list order.
            Dim column_Y As Double = 5
            Dim column_Y_increment As Double = 20
            Dim Indice As Double = 0
            Dim Incremento As Double = 5
            For Each Campo As String In Lista_De_Campos
                Field = New CLS_Template_Fields
                Dim Componentes As String() = Campo.Split(","c)
                column_Y += column_Y_increment
                Indice += Incremento
                With Field
                    .Coord_X = 5
                    .Coord_Y = column_Y
                    .TabIndex = Indice
                    .Hide = False
                    .isMandatory = False
                    .FieldName = Componentes(0)
                    .Description = Componentes(1)
                    ' Type names are matched case-sensitively. A type not listed here leaves
                    ' FieldType as CLS_Template_Fields created it. Numero also clears Letter.
                    Select Case Componentes(2)
                        Case "Texto" : .FieldType = "TEXTO"
                        Case "Clave" : .FieldType = "CLAVE"
                        Case "Numero" : .FieldType = "NUMERO" : .Letter = ""
                        Case "Fecha" : .FieldType = "FECHA"
                        Case "Archivo" : .FieldType = "ARCHIVO"
                        Case "SINO" : .FieldType = "SINO"
                    End Select
                    ' A "0" length or base field means the property is left as created. Any other
                    ' value is assigned as a string, relying on the implicit conversion that
                    ' Option Strict Off permits. Every descriptor above passes "0" as the base
                    ' field, so BaseField is never set here.
                    If Componentes(3) <> "0" Then .Length = Componentes(3)
                    If Componentes(4) <> "0" Then .BaseField = Componentes(4)
                    .Width = 112
                    .Read_Only = False
                    .DefaultValue = ""
                    ' Only "E" and "D" set a section. Any other code leaves SectionType and
                    ' ActualizaChecka as created. All seven descriptors above use "E".
                    If Componentes(5) = "E" Then
                        .SectionType = "E"
                        .ActualizaChecka = True
                    ElseIf Componentes(5) = "D" Then
                        .SectionType = "D"
                        .ActualizaChecka = True
                    End If
                End With
                diccionario_campos.Add(Field)

            Next

            Return diccionario_campos

        End Function


#End Region

    End Class

End Namespace
