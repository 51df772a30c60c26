' Defines the account-type catalog with a numeric Tipo and a text Descripcion.
' InsertaRegistrosDefault fills an empty catalog with six rows through the base class's
' SeedWhenEmpty. GetSimpleHelpTable reads through a new CLS_TiposDeCuentaDAL on each call. The
' Shared GetHelp_TipoDeCuenta returns what GetOrCreateHelp gives for this book with Tipo and
' Descripcion.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book of the account types (TipoCuenta of the chart of accounts): 1 Activo, 2 Pasivo,
    ''' 3 Capital, 4 Ingresos, 5 Costos, 6 Gastos; CLS_SaldoBAL's results read types 4, 5 and 6.
    ''' </summary>
    Public Class CLS_TiposDeCuentaBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = DataLayer.InternalBooks.CLS_TiposDeCuentaDAL.BookName
        Public Const m_BookDescription As String = "Tipos de cuenta contable"
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            ' Tipo is declared NUMERO, while the seed below passes its values as the strings "1"
            ' to "6".
            tfc.Add(HeaderField("Tipo", "Tipo", "NUMERO", 1, 0))
            tfc.Add(HeaderField("Descripcion", "Descripción", "TEXTO", 2, 1))
            Return tfc
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return New DataLayer.InternalBooks.CLS_TiposDeCuentaDAL().GetSimpleHelpTable()
        End Function

        ''' <summary>
        ''' Starts an empty catalog with the six account types.
        ''' </summary>
        Public Sub InsertaRegistrosDefault()
            ' Columns line up with the inner arrays, so the first row is Tipo "1", Descripcion
            ' "Activo", and so on to "6", "Gastos".
            SeedWhenEmpty(m_BookName, New String() {"Tipo", "Descripcion"}, New Object()() {New Object() {"1", "Activo"}, New Object() {"2", "Pasivo"}, New Object() {"3", "Capital"}, New Object() {"4", "Ingresos"}, New Object() {"5", "Costos"}, New Object() {"6", "Gastos"}})
        End Sub

        Public Shared Function GetHelp_TipoDeCuenta() As Integer
            ' Shared and based only on m_BookName, so it can be called without an instance.
            Return GetOrCreateHelp(m_BookName, "Tipo", "Descripcion")
        End Function

#Region "IBook members"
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
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class
End Namespace
