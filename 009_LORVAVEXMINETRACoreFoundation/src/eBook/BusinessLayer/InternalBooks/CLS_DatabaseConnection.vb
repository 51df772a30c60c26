' Manages stored database connection settings keyed by program and program section. It validates a
' CLS_DatabaseConnectionInfo and then passes it to the data-layer class of the same name for
' insert or update. Lookups, searches and connection-string building are forwarded to that
' data-layer class. Each instance owns one data-layer object, created in the constructor, and the
' ConnectionString property reads and writes that object; only the program/section lookup passes
' the value on. Errors are written to the console and rethrown as new exceptions whose message
' starts with the failing method's name, and GetTemplateFieldStruct describes the seven-field
' capture form for this book.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_DatabaseConnection
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Book name returned by BookName; it is public and constant, so other code can read it
        ''' without creating an instance.
        ''' </summary>
        Public Const m_BookName As String = "iDBConnection"
        Public Const m_BookDescription As String = "Conexiones a Bases de Datos"

        ''' <summary>
        ''' Data-layer instance owned by this object and created in New; it holds the value behind
        ''' the ConnectionString property. Only the program/section overload of GetEntityObject
        ''' reads that value, and the other calls go through shared data-layer members.
        ''' </summary>
        Private DataBaseConnectionDAL As eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection

#Region "IBook Members"
        Private Const m_Version As String = "3.6.5.3"
        ''' <summary>
        ''' Returned by FixedHeaderTable; it is public so callers can read it without an instance.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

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
        ''' <summary>
        ''' Reads and writes straight through to the owned data-layer object, so it works only once
        ''' New has created that object.
        ''' </summary>
        Property ConnectionString() As String
            Get
                Return DataBaseConnectionDAL.ConnectionString
            End Get
            Set(ByVal Value As String)
                DataBaseConnectionDAL.ConnectionString = Value
            End Set
        End Property
        Public Sub New()
            MyBase.New()
            ' Must run before ConnectionString is used, because both the getter and the setter
            ' dereference this field.
            DataBaseConnectionDAL = New eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection
        End Sub

        Public Function GetEntityObject(Id As Integer) As CLS_DatabaseConnectionInfo
            ' Looks up by numeric Id through a shared data-layer member; this instance's
            ' ConnectionString is not passed along.
            Return eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection.GetEntityObject(Id)
        End Function


        ''' <summary>
        ''' Implementación para obtener una entidad
        ''' </summary>
        Public Function GetEntityObject(ByVal ProgramName As String, ByVal SectionName As String) As CLS_DatabaseConnectionInfo
            ' A fresh data-layer object is built for each call and given this instance's
            ' connection string. The lookup therefore uses the last value set on this business
            ' object and leaves the owned data-layer object unchanged.
            Dim bll As New eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection()
            bll.ConnectionString = ConnectionString
            Return bll.GetEntityObject(ProgramName, SectionName)
        End Function

        ''' <summary>
        ''' Salvamos el objeto
        ''' </summary>
        Public Function Save(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As Integer
            ' Returns the data layer's result: Insert's value when Id is 0, otherwise Update's
            ' value converted with CInt. A Nothing argument skips all of this and falls through to
            ' return 0. Validation never returns False; it throws, so an invalid object always
            ' ends in the Catch below.
            Try
                If Not ConnInfo Is Nothing Then
                    With ConnInfo
                        If ConfigurationIsValid(ConnInfo) Then
                            ' Id 0 marks an object not yet stored, so it is inserted; any other
                            ' Id, including a negative one, goes to Update.
                            If .Id = 0 Then
                                Return eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection.Insert(ConnInfo)
                            Else
                                Return CInt(eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection.Update(ConnInfo))
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                ' Both methods add a prefix, so a missing program name reaches the caller as
                ' "CLS_DatabaseConnection.Save: CLS_DatabaseConnection.ConfigurationIsValid: Debe
                ' especificar el programa...".
                Dim msg As String =
                    String.Format("CLS_DatabaseConnection.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            ' Reached only when ConnInfo is Nothing.
            Return 0
        End Function

        ''' <summary>
        ''' Verifica si el objeto puede ser guardado con los valores existentes
        ''' </summary>
        Private Function ConfigurationIsValid(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As Boolean
            ' Returns True or throws. A Nothing argument counts as valid. Program name is checked
            ' first, then section name, and only the first missing one is reported. The four
            ' connection parameters are checked only for SQLServer.
            Try
                If Not ConnInfo Is Nothing Then
                    With ConnInfo
                        If String.IsNullOrEmpty(.ProgramName) Then
                            Throw New Exception("Debe especificar el programa que utilizará esta conexion.")
                        End If

                        If String.IsNullOrEmpty(.ProgramSectionName) Then
                            Throw New Exception("Debe especificar la sección del programa que utilizará esta conexion.")
                        End If

                        ' Only SQLServer has a rule here; any other DatabaseType value matches no
                        ' Case and passes with just the two names.
                        Select Case .DatabaseType
                            Case CLS_DatabaseConnectionInfo.eDatabaseType.SQLServer
                                ' Null and empty strings both fail this check, but a value made
                                ' only of spaces passes String.IsNullOrEmpty.
                                If String.IsNullOrEmpty(.Server) OrElse
                                    String.IsNullOrEmpty(.Database) OrElse
                                    String.IsNullOrEmpty(.UserName) OrElse
                                    String.IsNullOrEmpty(.Password) Then

                                    Throw New Exception("Debe indicar todos los parámetros necesarios para hacer la conexión SQL (Servidor, Base de datos, usuario, password)")
                                End If
                        End Select
                    End With
                End If
                Return True
            Catch ex As Exception
                ' The checks above throw inside this Try, so their messages are caught here and
                ' reach the caller with this method's name in front.
                Dim msg As String =
                   String.Format("CLS_DatabaseConnection.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Permite encontrar entidades a partir de seleccionar los campos de una entidad de busqueda
        ''' </summary>
        Public Function FindBy(ConnInfo As CLS_DatabaseConnectionInfo) As List(Of CLS_DatabaseConnectionInfo)
            ' Passes the search entity unchanged to the shared data-layer FindBy; that method
            ' decides which populated properties act as filters.
            Return eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection.FindBy(ConnInfo)
        End Function

        ''' <summary>
        ''' Crea una copia del objeto
        ''' </summary>
        Public Function Copy(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As CLS_DatabaseConnectionInfo
            ' Stays Nothing for a Nothing argument, so the caller gets Nothing rather than an
            ' exception.
            Dim res As CLS_DatabaseConnectionInfo = Nothing
            Try
                If Not ConnInfo Is Nothing Then
                    ' CopyPropertyValues returns an Object. CType throws if the result is not a
                    ' CLS_DatabaseConnectionInfo, and that exception lands in the Catch below.
                    res = CType(CLS_Reflection.CopyPropertyValues(ConnInfo), CLS_DatabaseConnectionInfo)
                End If
            Catch ex As Exception
                Dim msg As String =
                     String.Format("CLS_DatabaseConnection.Copy: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return res
        End Function


        Public Function GetConnectionString(ByVal ConnInfo As CLS_DatabaseConnectionInfo) As String
            ' Builds the string from the given entity through a shared data-layer member; it
            ' neither reads nor changes this instance's ConnectionString.
            Return eBOOK.DataLayer.InternalBooks.CLS_DatabaseConnection.GetConnectionString(ConnInfo)
        End Function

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
#End Region

        Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Fields go top to bottom in one column. Coord_Y rises by 20 (5, 25, ... 125) and
            ' TabIndex by 4 (0, 4, ... 24), so inserting a field between two others means shifting
            ' every later field to keep both sequences.
            Dim res As eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
            Try
                res = New eBOOK.BusinessLayer.CLS_Template_Field_Collection
                Dim tpl As New CLS_Template_Fields
                With tpl
                    ' Only this first field sets BaseField, and it is also the only one without a
                    ' Length.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Programa"
                    .FieldName = "eProgramName"
                    .FieldType = "TEXTO"
                    ' Only program name and section name are mandatory on the form, the same two
                    ' checks ConfigurationIsValid applies to every database type. Server,
                    ' database, user and password stay optional here even though a SQL Server save
                    ' rejects them when empty.
                    .isMandatory = True
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 0
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Sección de Programa"
                    .FieldName = "eProgramSectionName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 4
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo de BD"
                    .FieldName = "eDatabaseType"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    ' The database type is the only read-only field on this form.
                    .Read_Only = True
                    .SectionType = "E"
                    .TabIndex = 8
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Servidor"
                    .FieldName = "eServer"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 12
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Base de datos"
                    .FieldName = "eDatabase"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 16
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Usuario"
                    .FieldName = "eUserName"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 20
                End With
                res.Add(tpl)

                tpl = New CLS_Template_Fields
                With tpl
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Password"
                    .FieldName = "ePassword"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"
                    .TabIndex = 24
                End With
                res.Add(tpl)

            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_DatabaseConnection.GetTemplateFieldStruct: {0}", ex.Message))
                ' The same exception object is rethrown after logging; unlike Save,
                ' ConfigurationIsValid and Copy, its message is not wrapped.
                Throw ex
            End Try
            Return res
        End Function

    End Class

End Namespace
