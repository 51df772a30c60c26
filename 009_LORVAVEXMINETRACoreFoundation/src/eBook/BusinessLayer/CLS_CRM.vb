' Works out, for the book it is built with, whether the CRM module is installed and whether that
' book is a CRM list; if so, it loads the list's master book, a document object for it and a table
' of field information. The constructor does all of this once through getCRMConfig, and later
' calls only read the cached fields. setNumDocto does nothing unless a master document exists, and
' FieldisinParentBook returns False unless the field table and master book were loaded. Data-layer
' errors raised during setup are written to the console and swallowed, leaving flags False and
' objects Nothing.
Imports System
Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Class CLS_CRM

#Region "Variables Privadas"
    ''' <summary>
    ''' Set only by getCRMConfig. It is Nothing when the book is not a CRM list or no master book id
    ''' was found.
    ''' </summary>
    Private m_MasterBook As CLS_BookInfo
    ''' <summary>
    ''' False unless CRM is installed and the data layer reports the current book as a list.
    ''' setNumDocto checks it before touching the master document.
    ''' </summary>
    Private m_CurrentBookisCRMList As Boolean
    Private m_CurrentBook As CLS_BookInfo
    Private m_isCRMInstalled As Boolean
    Private m_MasterDocument As CLS_Book_Document
    ''' <summary>
    ''' Holds rows read by FieldisinParentBook through their column_name and PARENT_BOOK columns. It
    ''' is loaded only after a master book with Id above zero was found, and is Nothing otherwise.
    ''' </summary>
    Private m_dtFieldsInfo As DataTable
#End Region

#Region "Propiedades"
    Public ReadOnly Property CurrentBookisCRMList As Boolean
        Get
            Return m_CurrentBookisCRMList
        End Get
    End Property

    ''' <summary>
    ''' Setting this after construction does not rerun getCRMConfig, so the CRM flags and master
    ''' book still describe the book that was given to the constructor.
    ''' </summary>
    Public Property CurrentBook As CLS_BookInfo
        Set(value As CLS_BookInfo)
            m_CurrentBook = value
        End Set
        Get
            Return m_CurrentBook
        End Get
    End Property

    Public ReadOnly Property isCRMInstalled As Boolean
        Get
            Return m_isCRMInstalled
        End Get
    End Property

    Public Property MasterDocument As CLS_Book_Document
        Set(value As CLS_Book_Document)
            m_MasterDocument = value
        End Set
        Get
            Return m_MasterDocument
        End Get
    End Property

    Public ReadOnly Property dtFieldsInfo As DataTable
        Get
            Return m_dtFieldsInfo
        End Get
    End Property
#End Region

#Region "Constructores"
    ''' <summary>
    ''' All CRM state is resolved here, once. A book that is Nothing or has an Id of 0 or less
    ''' leaves the list flag False and the master objects Nothing.
    ''' </summary>
    Public Sub New(CurrentBook As CLS_BookInfo)

        m_CurrentBook = CurrentBook

        getCRMConfig()

    End Sub
#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Looks up the master book id for the list and returns the book loaded for it, or Nothing when
    ''' that id is 0 or less. Data errors are rethrown with the method name prefixed.
    ''' </summary>
    Public Function GetMasterBook(listid As Integer) As CLS_BookInfo

        Try

            Dim masterBookId As Integer = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CRM_LISTCATALOG.GetCRMMasterBookId(listid)

            If masterBookId > 0 Then
                Return New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Conf_Bloq().GetBook(masterBookId)
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CRM.GetMasterBook: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return Nothing

    End Function

    Public Sub setNumDocto(DocumentNumber As Integer)

        Try
            ' The number is passed on only when the current book is a CRM list with a master
            ' document; otherwise the call does nothing, and errors are only logged.
            If m_CurrentBookisCRMList AndAlso m_MasterDocument IsNot Nothing Then m_MasterDocument.SetNumDocto(DocumentNumber)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CRM.setNumDocto: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Método que sirve para determinar si el campo que se pasa como parámetro pertenece al libro de documentos maestros.
    ''' </summary>
    ''' <param name="FieldName">El nombre del campo a verificar si es de el Libro Maestro o no.</param>
    ''' <returns>True si el campo pertenece al libro maestro</returns>
    ''' <remarks></remarks>
    Public Function FieldisinParentBook(FieldName As String) As Boolean

        Try

            If FieldName Is Nothing Then Return False
            If FieldName.Trim = "" Then Return False

            ' Se obtiene una lista con todos los campos que pertenecen a libros hijos y se busca el pasado como parametro primero en esa lista.

            If Not isFieldFixed(FieldName) Then

                ' Fixed system fields never count as master fields. Otherwise the first row whose
                ' column_name matches decides, by comparing its PARENT_BOOK to the master book
                ' name, ignoring case and surrounding spaces.
                If dtFieldsInfo IsNot Nothing AndAlso dtFieldsInfo.Rows.Count > 0 Then

                    ' Example: for "cliente" the filter is column_name = 'cliente'. If the first
                    ' match has PARENT_BOOK " Clientes " and the master book is named "CLIENTES",
                    ' the result is True.
                    Dim foundRows() As DataRow = dtFieldsInfo.Select("column_name = '" & FieldName & "'", "", DataViewRowState.CurrentRows)

                    If foundRows.Length > 0 Then

                        If foundRows(0)("PARENT_BOOK").ToString.Trim.ToUpper = m_MasterBook.Name.Trim.ToUpper Then
                            Return True
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CRM.FieldisinParentBook: " & ex.Message)
        End Try

        ' Reached for an empty name, a fixed field, no match, a different parent book or any
        ' error, all of which give False.
        Return False

    End Function
#End Region

#Region "Funciones Privadas"
    ''' <summary>
    ''' Order matters: installation is checked first, then list membership, then the master book.
    ''' The document and the field table are built only from a master book whose Id is above zero.
    ''' Exceptions, including those rethrown by GetCRMInstalled and GetMasterBook, stop the chain
    ''' and are only logged.
    ''' </summary>
    Private Sub getCRMConfig()

        Try

            m_isCRMInstalled = GetCRMInstalled()

            If m_isCRMInstalled AndAlso m_CurrentBook IsNot Nothing AndAlso m_CurrentBook.Id > 0 Then

                m_CurrentBookisCRMList = isCRMList(m_CurrentBook.Id)

                If m_CurrentBookisCRMList Then

                    ' The current book's own id serves as the list id for the master lookup, and
                    ' the same id keys the field table loaded below.
                    m_MasterBook = GetMasterBook(m_CurrentBook.Id)

                    If m_MasterBook IsNot Nothing AndAlso m_MasterBook.Id > 0 Then
                        m_MasterDocument = New CLS_Book_Document(m_MasterBook)
                        m_dtFieldsInfo = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CRM_LISTMASTERFIELDS.GetFieldsInfo(m_CurrentBook.Id)
                    Else
                        Console.WriteLine("No pudo obtener la información del book maestro.")
                    End If

                End If
            End If

        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CRM.getCRMConfig: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' CRM counts as installed when a search for the internal book named CRM02_SISTEMA returns at
    ''' least one book. Lookup errors are rethrown rather than being read as not installed.
    ''' </summary>
    Private Function GetCRMInstalled() As Boolean

        Try

            Dim systemBook As New CLS_BookInfo()
            systemBook.Name = "CRM02_SISTEMA"
            systemBook.IsInternalBook = True

            Dim confBloq As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_Conf_Bloq()
            Dim books As List(Of CLS_BookInfo) = confBloq.SimpleHelp_FindBy(systemBook)

            If books IsNot Nothing AndAlso books.Count > 0 Then
                Return True
            End If

        Catch ex As Exception
            Dim msg As String = String.Format("CLS_CRM.GetCRMInstalled: {0}", ex.Message)
            Console.WriteLine(msg)
            Throw New Exception(msg)
        End Try

        Return False

    End Function

    Private Function isCRMList(BookId As Integer) As Boolean

        Try
            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_CRM_LISTCATALOG.isCRMList(BookId)
        Catch ex As Exception
            Console.WriteLine("Error en la función CLS_CRM.isCRMList: " & ex.Message)
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Compares the name, case-insensitively, against the six fixed field names in the array below.
    ''' </summary>
    Private Function isFieldFixed(fieldName As String) As Boolean

        Dim ArrFixedFields As String() = {"folio", "fechaalta", "fechacambio", "iniusuario", "ultimousuario", "contadorenc"}

        For index As Integer = 1 To ArrFixedFields.Length
            If UCase(fieldName) = UCase(ArrFixedFields(index - 1)) Then Return True
        Next

        Return False

    End Function
#End Region

End Class
End Namespace
