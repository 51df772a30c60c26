' Manages program-parameter records by passing each read, write and delete to a data-layer object,
' which the constructor creates. The ConnectionString property reads and writes straight through
' to that object, so the class holds no connection state of its own. Save decides between insert
' and update from the entity's Id, and the data layer does the actual persistence. The
' IInternalBook members expose fixed book metadata from the constants below. They also build the
' form layout used to edit one parameter.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_ProgramParametersBAL
        Inherits CLS_InternalBook
        Implements IInternalBook


#Region "property Definition"
        ''' <summary>
        ''' Public constants, so callers can read the book name, description and version without
        ''' creating an instance; the IInternalBook properties return the same values.
        ''' </summary>
        Public Const m_BookName As String = "ProgramParameters"
        Public Const m_BookDescription As String = "Parametros de los programas"
        Public Const m_Version As String = "4.0.4.5"
        Private m_ProgramParametersDAL As CLS_ProgramParametersDAL
        Private m_ConnectionString As String
        ''' <summary>
        ''' Returned by FixedHeaderTable, so this book always reports a fixed header table.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
#End Region

#Region "Property Implementation"

        ''' <summary>
        ''' The value is stored only in the data-layer object, so this property works only after the
        ''' constructor has created it.
        ''' </summary>
        Public Overloads Property ConnectionString As String
            Set(value As String)
                m_ProgramParametersDAL.ConnectionString = value
            End Set
            Get
                ConnectionString = m_ProgramParametersDAL.ConnectionString
            End Get
        End Property

#End Region


#Region " Class Constructor "
        ''' <summary>
        ''' The data-layer object must exist before any other member runs, because every CRUD method
        ''' and ConnectionString dereference it.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            m_ProgramParametersDAL = New CLS_ProgramParametersDAL
        End Sub

#End Region

#Region "CRUD Methods"

        ''' <summary>
        ''' Builds an entity from a row the caller already holds, using the data layer's column
        ''' mapping, so no database call is needed for the lookup.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Row As DataRow) As EntityObjects.InternalBooks.CLS_ProgramParametersInfo
            Return Me.m_ProgramParametersDAL.GetEntityObjects(Row)
        End Function

        Public Function GetEntityObjects(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_ProgramParametersInfo
            Return m_ProgramParametersDAL.GetEntityObjects(Id)
        End Function

        ''' <summary>
        ''' Finds a parameter by its name within one procedure; the same name can therefore belong
        ''' to several procedures.
        ''' </summary>
        Public Function GetEntityObjects(ByVal Name As String, ByVal ProcedureId As Integer) As EntityObjects.InternalBooks.CLS_ProgramParametersInfo
            Return m_ProgramParametersDAL.GetEntityObjects(Name, ProcedureId)
        End Function

        Public Function GetEntityObjects() As List(Of EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
            Return m_ProgramParametersDAL.GetEntityObjects()
        End Function

        ''' <summary>
        ''' Returns a list instead of a single entity for the given Id; the data layer decides which
        ''' rows match.
        ''' </summary>
        Public Function GetEntityObjectsList(ByVal Id As Integer) As List(Of EntityObjects.InternalBooks.CLS_ProgramParametersInfo)
            Return m_ProgramParametersDAL.GetEntityObjectsList(Id)
        End Function

        ''' <summary>
        ''' An Id of 0 marks an unsaved entity. For example, Id 0 returns whatever Insert returns,
        ''' while Id 42 runs Update and returns 42. The update's own result is ignored, so 42 comes
        ''' back even if no row changed. A Nothing argument fails on the Id check before the data
        ''' layer is reached.
        ''' </summary>
        Public Function Save(ByVal ProgramParameterInfo As EntityObjects.InternalBooks.CLS_ProgramParametersInfo) As Integer
            If ProgramParameterInfo.Id = 0 Then
                Return m_ProgramParametersDAL.Insert(ProgramParameterInfo)
            Else
                m_ProgramParametersDAL.Update(ProgramParameterInfo)
                Return ProgramParameterInfo.Id
            End If
        End Function

        ''' <summary>
        ''' Passes the data layer's result back unchanged; this class does not interpret it.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return m_ProgramParametersDAL.Delete(Id)
        End Function

        ''' <summary>
        ''' Supplies the data layer's lookup table for help screens, with no filtering here.
        ''' </summary>
        Public Function GetSimpleTableHelp() As DataTable
            Return m_ProgramParametersDAL.GetSimpleTableHelp()
        End Function

#End Region

#Region "IProcess Implementation"

        ''' <summary>
        ''' The IInternalBook metadata comes only from the constants, so it is the same for every
        ''' instance.
        ''' </summary>
        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                BookName = m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                BookDescription = m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Version = m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                FixedHeaderTable = m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds a new collection on every call, so a caller may change the result without
        ''' affecting later calls. It holds eleven fields in one column at X = 5, with Y running
        ''' from 5 to 205 in steps of 20. Only the first field, Name, is mandatory.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim MyCol As New CLS_Template_Field_Collection
            Dim MyFieldInfo As CLS_Template_Fields

            ' This first entry never sets Length, unlike the fields after it, so it keeps whatever
            ' default the field class gives.
            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Nombre"
                .FieldName = "Name"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Descripcion"
                .FieldName = "Description"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 5
            End With
            MyCol.Add(MyFieldInfo)

            ' BaseField stays 3 for this entry and every one after it; only Name and Description
            ' get the values 1 and 2.
            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Tipo de campo"
                .FieldName = "FieldType"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Comparador"
                .FieldName = "Comparator"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Valor default"
                .FieldName = "DefaultValue"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            ' The first NUMERO field gets Letter "A". The later numeric fields,
            ' EnvironmentVariable, IdHelp, Mandatory and ReadOnly, take "B" to "E" in the same
            ' top-to-bottom order, while every text field leaves Letter empty.
            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Id Proceso"
                .FieldName = "ProcedureId"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Tipo de proceso"
                .FieldName = "Type"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Variable de entorno"
                .FieldName = "EnvironmentVariable"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "B"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Ayuda"
                .FieldName = "IdHelp"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "C"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Obligatorio"
                .FieldName = "Mandatory"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "D"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            MyFieldInfo = New CLS_Template_Fields
            With MyFieldInfo
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "Solo Lectura"
                .FieldName = "ReadOnly"
                .FieldType = "NUMERO"
                .isMandatory = False
                .Letter = "E"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
            End With
            MyCol.Add(MyFieldInfo)

            ' The fields are returned in the order they were added, which matches their
            ' top-to-bottom placement.
            Return MyCol

        End Function

#End Region

    End Class
End Namespace
