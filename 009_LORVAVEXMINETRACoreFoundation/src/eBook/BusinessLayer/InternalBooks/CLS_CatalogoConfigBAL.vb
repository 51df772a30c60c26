' Gives the business layer access to catalogue configuration records by passing reads, saves,
' deletes and the code check to a CLS_CatalogoConfigDAL that the constructor creates. The
' connection string is stored only in that DAL. Save picks insert or update from the entity's Id.
' GetBookInfo finds a catalogue's book in two steps: first the tree configuration named by
' IdTreeConfig, then that configuration's BookId. Through IInternalBook the class also describes
' itself as the iCatalogoConfig book, with a fixed header table and a five-field template built in
' GetTemplateFieldStruct.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks


Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_CatalogoConfigBAL
    Inherits CLS_InternalBook
    Implements IInternalBook


    ''' <summary>
    ''' BookName returns this value, so it is the name under which IInternalBook callers see this
    ''' book.
    ''' </summary>
    Public Const m_BookName As String = "iCatalogoConfig"
    Public Const m_BookDescription As String = "Configuracion de Catalogos"
    Public Const m_Version As String = "4.0.9.2"

    ''' <summary>
    ''' Created in the constructor and never replaced. Every data call and the ConnectionString
    ''' property go through this instance, so this class keeps no connection state of its own.
    ''' </summary>
    Private m_CatalogoConfigDAL As CLS_CatalogoConfigDAL

    ''' <summary>
    ''' FixedHeaderTable returns the literal True and does not read this constant, so changing it
    ''' alone does not change what the interface reports.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True


#Region "Propiedades"
    ''' <summary>
    ''' Because this property Shadows the base one, code that holds the object as CLS_InternalBook
    ''' reaches the base property, not this DAL-backed one. Set the connection through a
    ''' CLS_CatalogoConfigBAL reference.
    ''' </summary>
    Public Shadows Property ConnectionString() As String
        Get
            Return m_CatalogoConfigDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_CatalogoConfigDAL.ConnectionString = Value
        End Set
    End Property
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
        ' The DAL has to exist before ConnectionString is read or written, because both accessors
        ' dereference it.
        m_CatalogoConfigDAL = New CLS_CatalogoConfigDAL
    End Sub
#End Region

#Region " Operaciones API (CRUD) "
    ''' <summary>
    ''' Devuelve el Catalogo Config <see cref="CLS_CatalogoConfigInfo">contenidad en el row que se envio</see>
    ''' </summary>
    ''' <param name="Row"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetEntityObject(ByVal Row As DataRow) As CLS_CatalogoConfigInfo
        Return m_CatalogoConfigDAL.GetEntityObject(Row)
    End Function

    ''' <summary>
    ''' Unlike the other overloads, this one returns the DAL's DataTable as is, with no conversion
    ''' to CLS_CatalogoConfigInfo.
    ''' </summary>
    Public Shadows Function GetEntityObject() As DataTable
        Return m_CatalogoConfigDAL.GetEntityObject
    End Function

    ''' <summary>
    '''  Devuelve el Catalogo Config <see cref="CLS_CatalogoConfigInfo">para enviado</see>
    ''' </summary>
    ''' <param name="Id">Identificador del Catalogo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetEntityObject(ByVal Id As Integer) As CLS_CatalogoConfigInfo
        Return m_CatalogoConfigDAL.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' Devuelve el Catalogo Config <see cref="CLS_CatalogoConfigInfo">para enviado</see>
    ''' </summary>
    ''' <param name="Code">Identificador del Catalogo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function GetEntityObject(ByVal Code As String) As CLS_CatalogoConfigInfo
        Return m_CatalogoConfigDAL.GetEntityObject(Code)
    End Function

    ''' <summary>
    '''  Guarda el Catalogo Config <see cref="CLS_CatalogoConfigInfo">para enviado</see>
    ''' </summary>
    ''' <returns>Devuelve el Id del Catalogo Guardado</returns>
    ''' <remarks></remarks>
    Public Shadows Function Save(ByVal CatalogoConfigInfo As CLS_CatalogoConfigInfo) As Integer
        Try
            ' An Id of 0 marks a record that has never been stored. The Nothing test comes first,
            ' so the Id is read only on a real object.
            If Not CatalogoConfigInfo Is Nothing AndAlso CatalogoConfigInfo.Id = 0 Then
                'Insertar el Catalogo Config con su configuracion especifica
                Return m_CatalogoConfigDAL.Insert(CatalogoConfigInfo)
            Else
                'Actualizar el Catalogo Config con la configuracion especifica
                m_CatalogoConfigDAL.Update(CatalogoConfigInfo)
                ' The result of Update is discarded. After an update the caller gets back the Id
                ' it passed in; for example, a record with Id 12 returns 12.
                Return CatalogoConfigInfo.Id
            End If
        Catch ex As Exception
            ' Failures from Insert or Update are written to the console and thrown again as a
            ' plain Exception. That exception carries only the message, not the original exception
            ' type.
            Dim msg As String
            msg = ex.Message
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try
     End Function

    ''' <summary>
    ''' Elimina un Catalogo Config
    ''' </summary>
    ''' <param name="Id">Identificador del Catalogo</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function Delete(ByVal Id As Integer) As Integer
        ' The integer comes straight from the DAL's Delete. This layer does not check it.
        Return m_CatalogoConfigDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Verifica que no exista un Catalogo con un codigo especificado
    ''' </summary>
    ''' <param name="Code"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shadows Function VerifyCodeField(ByVal Code As String) As Boolean
        ' The Boolean is whatever the DAL's code check returns. This layer adds no rule of its
        ' own.
        Return m_CatalogoConfigDAL.VerifyCodeField(Code)
    End Function

    ''' <summary>
    ''' Devuelve un objeto de tipo book Info 
    ''' </summary>
    ''' <param name="IdCatalogo"></param>
    ''' <returns> Objeto de tipo CLS_BookInfo </returns>
    ''' <remarks></remarks>
    Public Shadows Function GetBookInfo(ByVal IdCatalogo As Integer) As CLS_BookInfo
        ' Needs two lookups: the catalogue by Id, then the book through the overload below. The
        ' catalogue's IdTreeConfig decides which book comes back.
        Return GetBookInfo(GetEntityObject(IdCatalogo))
    End Function
    ''' <summary>
    ''' Goes from catalog to tree config by IdTreeConfig, then from tree config to book by BookId.
    ''' CLS_BookTreeStructCfg and CLS_Book are created here with this class's ConnectionString.
    ''' </summary>
    Public Shadows Function GetBookInfo(ByVal CatalagoInfo As CLS_CatalogoConfigInfo) As CLS_BookInfo
        Dim InfoBook As CLS_BookInfo
        Dim BookTreeBal As New CLS_BookTreeStructCfg
        Dim Book As CLS_Book
        Dim bookTree As CLS_BookTreeStructCfgInfo
        BookTreeBal.ConnectionString = ConnectionString
        ' The tree configuration is loaded by the catalogue's IdTreeConfig, not by the catalogue's
        ' own Id.
        bookTree = BookTreeBal.GetEntityObject(CatalagoInfo.IdTreeConfig)
        Book = New CLS_Book
        Book.ConnectionString = ConnectionString
        ' The book is resolved from the tree configuration's BookId. The catalogue record never
        ' stores a book id directly.
        InfoBook = Book.GetBook(bookTree.BookId)
        Return InfoBook
    End Function
#End Region

#Region "Interfaz IInternalBook"

    ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            ' Returns True unconditionally, matching the other internal books in this namespace.
            Return True
        End Get
    End Property
    'Catalogo_Config
    Public Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        ' Builds five field definitions in a new collection on every call, so callers may change
        ' the result without affecting later calls.
        Dim templatefield As CLS_Template_Fields
        Dim templatefieldcoll As CLS_Template_Field_Collection


        templatefieldcoll = New CLS_Template_Field_Collection

        'Name TEXTO	50	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            ' The first four fields get BaseField 1 to 4 in order. IdTreeConfig, added last, gets
            ' 0.
            .BaseField = 1
            .Coord_X = 5
            ' Fields sit in one column at X 5, and each one is 20 units below the previous: Y is
            ' 5, 25, 45, 65 and 85.
            .Coord_Y = 5
            .Description = "Nombre"
            .FieldName = "Name"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 0
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'Code CLAVE	50	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Codigo"
            .FieldName = "Code"
            ' Code is the only field typed CLAVE. Name, Code and IdCatalog are mandatory;
            ' Description and IdTreeConfig are not.
            .FieldType = "CLAVE"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'Description TEXTO	500	FALSE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripcion"
            .FieldName = "Description"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'IdCatalog NUMERO	50	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Id del Catalogo"
            .FieldName = "IdCatalog"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = "A"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------


        'IdTreeConfig NUMERO	50	FALSE
        templatefield = New CLS_Template_Fields()
        With templatefield
            ' IdTreeConfig is optional in the template. GetBookInfo still reads it to find the
            ' tree configuration.
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Id del Arbol"
            .FieldName = "IdTreeConfig"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "E"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            ' Tab order runs 0, 5, 10, 15, then jumps to 35 for this last field.
            .TabIndex = 35
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------


        Return templatefieldcoll

    End Function

#End Region

End Class
End Namespace
