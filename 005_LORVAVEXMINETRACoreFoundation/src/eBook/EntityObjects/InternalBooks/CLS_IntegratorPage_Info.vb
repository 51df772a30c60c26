' Describes one page of an integrator configuration, linked to it by ConfigurationKey and ordered
' by OrderIndex. It says whether the page captures into a book or queries a report, and how its
' rows relate to the parent. FieldNames gives the stored column for each property, and Details
' names the columns of each parent-to-child field pair kept in FieldsRelations.
Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks

    Public Class CLS_IntegratorPage_Info

        Public Property Id() As Integer

        Public Property ConfigurationKey() As String

        Public Property Name() As String

        Public Property Description() As String

        Public Property RelationType() As eRelationType

        Public Property OrderIndex() As Integer

        Public Property PageType() As ePageType

        Public Property BookName() As String

        Public Property ViewKey() As String

        Public Property ReportKey() As String

        Public Property FieldsRelations As List(Of CLS_FieldRelation_Info)

        Public Sub New()
            ' Starts with an empty list, so a page with no relations yet can be looped over or
            ' added to without a null check.
            FieldsRelations = New List(Of CLS_FieldRelation_Info)
        End Sub

        Public Class FieldNames

            ''' <summary>
            ''' Id maps to the NUM_DOC column, not to a column named Id.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            Public Const ConfigurationKey As String = "ConfigurationKey"

            Public Const Name As String = "Name"

            Public Const Description As String = "Description"

            Public Const RelationType As String = "RelationType"

            Public Const OrderIndex As String = "OrderIndex"

            Public Const PageType As String = "PageType"

            Public Const BookName As String = "BookName"

            Public Const ViewKey As String = "ViewKey"

            Public Const ReportKey As String = "ReportKey"

            Public Class Details

                ''' <summary>
                ''' Each relation row keeps its own key in idDet, apart from the page's NUM_DOC.
                ''' </summary>
                Public Const Id As String = "idDet"

                Public Const ParentFieldName As String = "ParentFieldName"

                Public Const FieldName As String = "FieldName"


            End Class

        End Class


        Public Class CLS_FieldRelation_Info

            Public Property Id() As Integer

            Public Property ParentFieldName() As String

            Public Property FieldName() As String


        End Class

        Public Enum ePageType


            ''' <summary>
            ''' Only the first name of each value has a Description. The aliases below share its
            ''' number, so ToString on 0 may return CAPTURE, Captura or BOOK.
            ''' </summary>
            <Description("Captura")>
            CAPTURE = 0

            <Description("Consulta")>
            QUERY = 1

            ' Other names the callers use: a capture page shows a book, a query page a report.
            Captura = CAPTURE
            BOOK = CAPTURE
            Consulta = QUERY
            REPORT = QUERY

        End Enum

        Public Enum eRelationType


            <Description("Uno a Uno")>
            ONE_TO_ONE = 0


            <Description("Uno a Muchos")>
            ONE_TO_MANY = 1

            OneToOne = ONE_TO_ONE
            OneToMany = ONE_TO_MANY

        End Enum

    End Class

End Namespace
