Namespace eBook.BusinessLayer
    ''' <summary>
    ''' This is the business wrapper around the data-layer CLS_BookDataset. Every constructor
    ''' creates the inner dataset, so m_BookDataset stays set for the object's whole lifetime. The
    ''' header table reference is taken from it at construction.
    ''' </summary>
    Public Class CLS_BookDataset

        ''' <summary>
        ''' Conjunto de datos del cual se realizó el
        ''' llenado o que será llenado por los helps
        ''' </summary>
        Private m_BookDataset As eBOOK.DataLayer.Datasets.CLS_BookDataset


        ''' <summary>
        ''' Tabla de encabezado del dataset
        ''' </summary>
        Private m_HeaderTable As DataTable


        ''' <summary>
        ''' Contiene la cadena de conexión a la base de datos en la que residirá la información
        ''' </summary>
        Private _ConnectionString As String


        ''' <summary>
        ''' Tabla de detalle del dataset en el caso de estar presente
        ''' </summary>
        Private m_DetailsTable As DataTable


        ''' <summary>
        ''' Tabla de encabezado del dataset
        ''' </summary>
        Public Property HeaderTable() As DataTable
            Get
                Return m_HeaderTable
            End Get
            Set(value As DataTable)
                m_HeaderTable = value
                ' The new table is also pushed into the inner dataset, so Update and FillTable
                ' work on the same table that callers see.
                m_BookDataset.HeaderTable = m_HeaderTable
            End Set
        End Property


        ''' <summary>
        ''' Cadena de conexión a la base de datos en la que residirá la información (Default: Information de la BD Operativa)
        ''' </summary>
        ''' <returns>ConnectionString</returns>
        Public Property ConnectionString() As String
            Get
                Return _ConnectionString
            End Get
            Set(value As String)
                _ConnectionString = value
                ' Each assignment is forwarded to the inner dataset, so the value set last is the
                ' one the inner dataset holds.
                m_BookDataset.ConnectionString = _ConnectionString
            End Set
        End Property


        ''' <summary>
        ''' Tabla de detalle del dataset en el caso de estar presente
        ''' </summary>
        Public Property DetailsTable() As DataTable
            Get
                ' This stays Nothing unless the constructor with LoadDetails set to True was used
                ' or a table is assigned here.
                Return m_DetailsTable
            End Get
            Set(value As DataTable)
                m_DetailsTable = value
                ' As with HeaderTable, the replacement is passed to the inner dataset so that both
                ' refer to the same table.
                m_BookDataset.DetailsTable = m_DetailsTable
            End Set
        End Property

        Public Property BookDataSet As DataSet


        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        Public Sub New(ByVal BookId As Integer)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="OrderString">Sentencia en la que determinamos los campos por los cuales se ordenará la consulta</param>
        ''' <param name="LoadDetails">Determina si se obtendrán datos de el detalle o no</param>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal LoadDetails As Boolean)
            ' Only this flag loads the detail table. With False, the result matches the (BookId,
            ' DesiredFilter, OrderString) constructor, and DetailsTable stays Nothing.
            If LoadDetails Then
                m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString, True) With {.ConnectionString = _ConnectionString}
                m_HeaderTable = m_BookDataset.HeaderTable
                m_DetailsTable = m_BookDataset.DetailsTable
            Else
                m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString) With {.ConnectionString = _ConnectionString}
                m_HeaderTable = m_BookDataset.HeaderTable
            End If

        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="pConnectionString">Cadena de conexión, usada principalmente para libros externos a ésta empresa en global</param>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        Public Sub New(ByVal pConnectionString As String, ByVal BookId As Integer, ByVal DesiredFilter As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(pConnectionString, BookId, DesiredFilter)
            m_HeaderTable = m_BookDataset.HeaderTable
            ' Only this constructor records the connection string locally, so the ConnectionString
            ' getter returns it. The overloads that end with pConnectionString pass it to the
            ' inner dataset without storing it here.
            _ConnectionString = pConnectionString
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookName">Nombre del Book sobre el que se desean obtener los datos</param>
        Public Sub New(ByVal BookName As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookName) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookName">Nombre del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="OrderString">Sentencia en la que determinamos los campos por los cuales se ordenará la consulta</param>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookName">Nombre del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="OrderString">Sentencia en la que determinamos los campos por los cuales se ordenará la consulta</param>
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, OrderString) With {.ConnectionString = _ConnectionString}
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub


        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookId">Cve del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="OrderString">Sentencia en la que determinamos los campos por los cuales se ordenará la consulta</param>
        Public Sub New(ByVal BookId As Integer, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookId, DesiredFilter, OrderString, pConnectionString)
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub


        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookName">Nombre del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="OrderString">Sentencia en la que determinamos los campos por los cuales se ordenará la consulta</param>
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal OrderString As String, ByVal pConnectionString As String)
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, OrderString, pConnectionString)
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub

        ''' <summary>
        ''' Constructor del dataset
        ''' </summary>
        ''' <param name="BookName">Nombre del Book sobre el que se desean obtener los datos</param>
        ''' <param name="DesiredFilter">Filtro que servirá para traer la cantidad deseada de elementos</param>
        ''' <param name="Transaction">Transacción SQL que controlará la afectación a los datos</param>
        Public Sub New(ByVal BookName As String, ByVal DesiredFilter As String, ByVal Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction)
            ' The parameterless Update does not receive this transaction; Update(Transaction)
            ' passes one explicitly.
            m_BookDataset = New eBOOK.DataLayer.Datasets.CLS_BookDataset(BookName, DesiredFilter, Transaction)
            m_HeaderTable = m_BookDataset.HeaderTable
        End Sub


        ''' <summary>
        ''' Método que actualiza el dataset seleccionado
        ''' </summary>
        Public Sub Update()
            Try
                If Not (m_BookDataset Is Nothing) Then
                    m_BookDataset.Update()
                End If
            Catch ex As Exception
                ' Failures are rewrapped as a plain Exception that carries only the message with
                ' the method prefix.
                Dim MsgError As String = String.Format("CLS_BookDataset.Update: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Sub


        ''' <summary>
        ''' Método que actualiza el dataset seleccionado
        ''' y que pertenece a una transacción
        ''' </summary>
        Public Sub Update(ByVal Transaction As LORVAVEX.EVRERA.DataAccess.CLS_SqlCommandWithTransaction)
            Try
                If Not (m_BookDataset Is Nothing) Then
                    ' The changes are sent with the caller's transaction. Commit and rollback are
                    ' not handled here.
                    m_BookDataset.Update(Transaction)
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_BookDataset.Update: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Sub


        ''' <summary>
        ''' Rellena la tabla seleccionada
        ''' </summary>
        ''' <param name="predefinedFilter">Filtro que se pasará a la búsqueda</param>
        Public Sub FillTable(ByVal predefinedFilter As String)
            Try
                If Not (m_BookDataset Is Nothing) Then
                    ' This refills through the inner dataset with the given filter. HeaderTable
                    ' and DetailsTable keep the references taken at construction or set through
                    ' the properties.
                    m_BookDataset.FillTable(predefinedFilter)
                End If
            Catch ex As Exception
                Dim MsgError As String = String.Format("CLS_BookDataset.FillTable: {0}", ex.Message)
                Console.WriteLine(MsgError)
                Throw New Exception(MsgError)
            End Try
        End Sub

    End Class
End Namespace
