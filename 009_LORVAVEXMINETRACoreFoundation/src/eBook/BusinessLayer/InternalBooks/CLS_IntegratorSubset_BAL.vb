' Business layer for integrator subsets, where each subset key may appear only once per
' configuration key. Reads pass straight to the CLS_IntegratorSubset_DAL held in m_DAL. Save and
' Delete first look up the row id for the configuration and subset pair through GetId, which is
' how Save enforces that uniqueness. GetTemplateFieldCollection lays out the book's three text
' fields, and the IInternalBook members expose that layout together with the name, description and
' version constants.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorSubset_Info.FieldNames

Namespace eBOOK.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book eIntegratorSubset: the subsets an integrator screen lists, each once per
    ''' configuration.
    ''' </summary>
    Public Class CLS_IntegratorSubset_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_IntegratorSubset_DAL.BookName
        Public Const m_BookDescription As String = "Subconjuntos de integradores"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' The only data access object; every method of this class works through it.
        ''' </summary>
        Private ReadOnly m_DAL As New CLS_IntegratorSubset_DAL

        Public Function GetSubsets(ByVal ConfigurationKey As String) As List(Of CLS_IntegratorSubset_Info)
            Return m_DAL.GetSubsets(ConfigurationKey)
        End Function

        Public Function GetSimpleTableByConfigKey(ByVal ConfigurationKey As String) As DataTable
            Return m_DAL.GetSimpleTableByConfigKey(ConfigurationKey)
        End Function

        ''' <summary>
        ''' Adds the subset (Id 0) or rewrites it; returns its id, or 0 when the configuration
        ''' already lists that subset in another row.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_IntegratorSubset_Info) As Integer
            Dim Existing As Integer = m_DAL.GetId(Info.ConfigurationKey, Info.SubsetKey)
            ' A positive id from GetId means the pair already exists. If it is a different row
            ' (for example Existing 7 against Info.Id 0 for a new entry), the save is refused with
            ' 0. When Existing equals Info.Id, the row is simply being rewritten.
            If Existing > 0 AndAlso Existing <> Info.Id Then Return 0
            ' An Id of 0 or below means a new row. Insert's result is written back into Info, so
            ' the caller's object holds the new id.
            If Info.Id <= 0 Then
                Info.Id = m_DAL.Insert(Info)
            Else
                m_DAL.Update(Info)
            End If
            Return Info.Id
        End Function

        Public Function Delete(ByVal ConfigurationKey As String, ByVal SubsetKey As String) As Boolean
            Dim Id As Integer = m_DAL.GetId(ConfigurationKey, SubsetKey)
            ' AndAlso skips Delete when no row matches, so an unknown pair gives False without
            ' touching the table. Otherwise the result is True only when Delete returns a positive
            ' count.
            Return Id > 0 AndAlso m_DAL.Delete(Id) > 0
        End Function

        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            ' The fifth argument runs 0, 1, 2 in the order the fields are added.
            tfc.Add(HeaderField(Names.ConfigurationKey, "Clave de integrador", "TEXTO", 1, 0))
            tfc.Add(HeaderField(Names.SubsetKey, "Clave de subconjunto", "TEXTO", 2, 1))
            tfc.Add(HeaderField(Names.SubsetName, "Subconjunto", "TEXTO", 0, 2))
            Return tfc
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
        ''' <summary>
        ''' Builds a new collection on each call, through GetTemplateFieldCollection.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
