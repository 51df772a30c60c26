' Gives callers a business-layer entry point for semaphore configuration records by forwarding
' saves, deletes, lookups, searches and a report to one CLS_SemaphoreConfigDAL instance that the
' constructor creates and the class keeps for its lifetime. The connection string is held only by
' that data-access object, so the property here reads and writes it there instead of keeping its
' own copy. Save is the one method with logic of its own: it picks insert or update from the
' record's Id and rewraps any failure. Through IInternalBook the class also reports its name,
' description, version and fixed-header flag, and builds a two-column set of sixteen field
' definitions with coordinates, lengths and tab order.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' The IInternalBook members below return the constants of the Presentacion region, so changing
    ''' one of those constants changes what the interface reports.
    ''' </summary>
    Public Class CLS_SemaphoreConfigBAL
        Inherits CLS_InternalBook

        Implements IInternalBook

#Region "Presentacion"

        ''' <summary>
        ''' Returned by BookName; this is the name other code sees for this book through
        ''' IInternalBook.
        ''' </summary>
        Public Const m_BookName As String = "iSemaphoreConfig"
        Public Const m_BookDescription As String = "Configuración de Semáforos"

        ''' <summary>
        ''' Created once in the constructor and never replaced, so every data method here, and
        ''' ConnectionString, works against the same data-access object.
        ''' </summary>
        Private m_SemaphoreConfigDAL As CLS_SemaphoreConfigDAL

        Public Const ProgramName As String = "Semaphore"
        Public Const PrincipalSectionName As String = "SemaforoPrincipal"
        Public Const DetalleSectionName As String = "SemaforoDetalle"

        ''' <summary>
        ''' Private; other code can read it only through the Version property.
        ''' </summary>
        Private Const m_Version As String = "4.0.2.9"

        Public Const m_FixedTableName As Boolean = True
        ''' <summary>
        ''' Has no backing field of its own: get and set go straight to the data-access object,
        ''' which exists from construction on, so the connection string can be set before the first
        ''' Save or lookup.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_SemaphoreConfigDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_SemaphoreConfigDAL.ConnectionString = value
            End Set
        End Property

#End Region

        Public Sub New()
            MyBase.New()
            ' Must run before any other member is used, because each data method and
            ' ConnectionString dereference m_SemaphoreConfigDAL.
            m_SemaphoreConfigDAL = New CLS_SemaphoreConfigDAL
        End Sub

        Public Overloads ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ''' <summary>
        ''' An Id of 0 marks a new record and Insert's return value is passed back; any other Id
        ''' updates the record and returns that same Id. For example a record with Id 7 is updated
        ''' and Save returns 7, while a record with Id 0 returns whatever Insert gives.
        ''' </summary>
        Public Overloads Function Save(ByVal SemaphoreConfigInfo As CLS_SemaphoreConfigInfo) As Integer
            Try
                ' The Nothing case throws inside the Try, so it also reaches the Catch below and
                ' its message gets the method prefix.
                If SemaphoreConfigInfo IsNot Nothing Then
                    If SemaphoreConfigInfo.Id = 0 Then
                        Return m_SemaphoreConfigDAL.Insert(SemaphoreConfigInfo)
                    Else
                        m_SemaphoreConfigDAL.Update(SemaphoreConfigInfo)
                        Return SemaphoreConfigInfo.Id
                    End If
                Else
                    Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
                End If
            Catch ex As Exception
                ' Any failure, from the data layer or the Nothing check, is written to the console
                ' and rethrown as a plain Exception whose message starts with the class and method
                ' name; the caller gets the message text but not the original exception object.
                Dim strError As String = String.Format("CLS_SemaphoreConfigBAL.Save: {0}", ex.Message)
                Console.WriteLine(strError)
                Throw New Exception(strError)
            End Try
        End Function

        ''' <summary>
        ''' Forwards the id exactly as given, with no check for zero or negative values; the
        ''' returned integer comes from the data layer.
        ''' </summary>
        Public Function Delete(ByVal ConfigurationID As Integer) As Integer
            Return m_SemaphoreConfigDAL.Delete(ConfigurationID)
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As CLS_SemaphoreConfigInfo
            Return m_SemaphoreConfigDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Overload resolution picks this version when a String code is passed and the one above
        ''' when an Integer Id is passed.
        ''' </summary>
        Public Function GetEntityObject(ByVal Code As String) As CLS_SemaphoreConfigInfo
            Return m_SemaphoreConfigDAL.GetEntityObject(Code)
        End Function

        Public Function GetId(ByVal Code As String) As Integer
            Return m_SemaphoreConfigDAL.GetId(Code)
        End Function

        ''' <summary>
        ''' The passed object is handed on as the search criteria; how its fields are matched is
        ''' decided by the data layer.
        ''' </summary>
        Public Function FindBy(ByVal SemaphoreConfig As CLS_SemaphoreConfigInfo) As List(Of CLS_SemaphoreConfigInfo)
            Return m_SemaphoreConfigDAL.FindBy(SemaphoreConfig)
        End Function

        Public Function GetSimpleReport() As DataTable
            Return m_SemaphoreConfigDAL.GetSimpleReport
        End Function

#Region "Implementacion de Interfaces"

        Public Overloads ReadOnly Property BookDescription() As String Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public Overloads ReadOnly Property Version() As String Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Reports m_FixedTableName, which is the constant True.
        ''' </summary>
        Public Overloads ReadOnly Property FixedHeaderTable() As Boolean Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a fresh collection on each call, so callers may change the returned fields
        ''' without affecting later calls.
        ''' </summary>
        Public Overloads Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks.IInternalBook.GetTemplateFieldStruct
            Dim Coll As New CLS_Template_Field_Collection
            Dim Item As CLS_Template_Fields

            ' A new instance before each With block keeps the entries distinct; reusing one object
            ' would add the same reference each time and leave every entry holding the last values
            ' set.
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 23
                .Description = "Codigo"
                .FieldName = "Codigo"
                .FieldType = "TEXTO"
                ' Codigo is the only field marked mandatory and has TabIndex 0, so it comes first
                ' in tab order.
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 112
                .Length = 50

            End With
            Coll.Add(Item)
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 43
                .Description = "Nombre"
                .FieldName = "Nombre"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 4
                ' Nombre and Descripcion are the only fields 300 wide; every other field uses 112.
                .Width = 300
            End With
            Coll.Add(Item)
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 63
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                ' Descripcion allows 500 characters, the largest Length here; the colour
                ' descriptions allow 200 and the rest 50.
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 10
                .Width = 300
            End With
            Coll.Add(Item)

            ' The three colour descriptions are added here but sit at the bottom of the left
            ' column (Y 183, 203, 223), below the numeric fields added after them, so list order
            ' and screen position differ; their TabIndex values 12 to 14 still put them before
            ' those numeric fields (17 onward) in tab order.
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 183
                .Description = "DescriptionGreen"
                .FieldName = "DescriptionGreen"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = ""
                .SectionType = "E"c
                .TabIndex = 12
                .Width = 112
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 203
                .Description = "DescriptionYellow"
                .FieldName = "DescriptionYellow"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = ""
                .SectionType = "E"c
                .TabIndex = 13
                .Width = 112
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 223
                .Description = "DescriptionRed"
                .FieldName = "DescriptionRed"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 200
                .Read_Only = False
                .Letter = ""
                .SectionType = "E"c
                .TabIndex = 14
                .Width = 112
            End With
            Coll.Add(Item)

            ' Numeric fields begin here and get Letter values A to J in the order they are added;
            ' every text field keeps an empty Letter.
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                ' The left-column numeric fields run from Y 83 to 163 in steps of 20, filling the
                ' space between Descripcion at 63 and the colour descriptions at 183.
                .Coord_Y = 83
                .Description = "WorkspaceId"
                .FieldName = "WorkspaceId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 17
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 103
                .Description = "ScheduleId"
                .FieldName = "ScheduleId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "B"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 18
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 123
                .Description = "GreenFilterId"
                .FieldName = "GreenFilterId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "C"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 19
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 143
                .Description = "YellowFilterId"
                .FieldName = "YellowFilterId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "D"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 20
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 2
                .Coord_Y = 163
                .Description = "RedFilterId"
                .FieldName = "RedFilterId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "E"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 21
            End With
            Coll.Add(Item)

            ' Right column: X moves to 243 and Y restarts at 83, so ReportGreenId lines up with
            ' WorkspaceId and each later field lines up with its left-hand row, down to UsarAgenda
            ' at 163.
            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 83
                .Description = "ReportGreenId"
                .FieldName = "ReportGreenId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "F"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 22
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 103
                .Description = "ReportYellowId"
                .FieldName = "ReportYellowId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "G"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 23
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 123
                .Description = "ReportRedId"
                .FieldName = "ReportRedId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "H"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 24
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 143
                .Description = "PrincipalReportId"
                .FieldName = "PrincipalReportId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "I"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 25
            End With
            Coll.Add(Item)

            Item = New CLS_Template_Fields
            With Item
                .BaseField = 0
                .Coord_X = 243
                .Coord_Y = 163
                .Description = "UsarAgenda"
                .FieldName = "UsarAgenda"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "J"
                .Length = 50
                .Read_Only = False
                .Width = 112
                .SectionType = "E"c
                .TabIndex = 26
            End With
            Coll.Add(Item)

            ' Returns sixteen entries; tab indices rise in insertion order but leave gaps (0, 4,
            ' 10, 12), so a new field can take an unused index without renumbering the others.
            Return Coll
        End Function

#End Region
    End Class
End Namespace
