' Business layer for the iMatriculaConfig book. The constructor creates one CLS_MatriculaDal, and
' every member below, the connection string included, passes its arguments straight to it without
' checks of its own. Insert and Update are separate public calls with no Id test, so the caller
' chooses which one to make. The IInternalBook members expose the constant name, description and
' version, and GetTemplateFieldStruct builds a three-field layout.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_MatriculaBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iMatriculaConfig"
        Public Const m_BookDescription As String = "Configuracion de matriculas"
        ''' <summary>
        ''' Public here, so the version can be read without an instance as well as through the
        ''' Version property.
        ''' </summary>
        Public Const m_Version As String = "4.0.4.2"
        Private m_MatriculaDAL As CLS_MatriculaDal
        Public Const m_FixedTableName As Boolean = True

        Public Property ConnectionString As String
            Get
                Return m_MatriculaDAL.ConnectionString
            End Get
            Set(value As String)
                m_MatriculaDAL.ConnectionString = value
            End Set
        End Property

        Public Sub New()
            m_MatriculaDAL = New CLS_MatriculaDal
        End Sub

        ''' <summary>
        ''' Three overloads choose the lookup by argument type: an Integer id, a String series or an
        ''' already loaded DataRow. A String argument binds to the series overload.
        ''' </summary>
        Public Function GetMatriculas(ByVal Id As Integer) As CLS_MatriculaInfo
            Return m_MatriculaDAL.GetMatriculas(Id)
        End Function

        Public Function GetMatriculas(ByVal serie As String) As CLS_MatriculaInfo
            Return m_MatriculaDAL.GetMatriculas(serie)
        End Function

        Public Function GetMatriculas(ByVal Row As DataRow) As CLS_MatriculaInfo
            Return m_MatriculaDAL.GetMatriculas(Row)
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            Return m_MatriculaDAL.GetSimpleHelpTable
        End Function

        Public Function Insert(MatriculaInfo As CLS_MatriculaInfo) As Integer
            Return m_MatriculaDAL.Insert(MatriculaInfo)
        End Function

        Public Function Update(MatriculaInfo As CLS_MatriculaInfo) As Integer
            Return m_MatriculaDAL.Update(MatriculaInfo)
        End Function

        ''' <summary>
        ''' These three folio members take the series string as their key and return the data
        ''' layer's integer unchanged; any change to the folio value happens in the data layer.
        ''' </summary>
        Public Function UpdateFol(ByVal Serie As String) As Integer
            Return m_MatriculaDAL.UpdateFol(Serie)
        End Function

        Public Function DescuentaFolio(ByVal Serie As String) As Integer
            Return m_MatriculaDAL.DescuentaFolio(Serie)
        End Function

        Public Function GetFolio(ByVal Serie As String) As Integer
            Return m_MatriculaDAL.GetFolio(Serie)
        End Function

#Region "IInternalBook Members"

        ''' <summary>
        ''' Regresa el nombre del libro interno de Matriculas
        ''' </summary>
        ''' <value>Un string con el nombre del libro</value>
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get

        End Property

        ''' <summary>
        ''' Regresa la descripcion del libro interno de Matriculas
        ''' </summary>
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Regresa la version del libro interno de Matriculas
        ''' </summary>
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Las columnas de la tabla Matriculas son fijas
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' Always True; the constant m_FixedTableName is not read here.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Definicion de las columnas de la tabla Matriculas
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Builds a fresh three-field collection at X 5, with Y at 5, 25 and 45, BaseField 1 to
            ' 3 and TabIndex 0, 5 and 15; all three fields are editable and mandatory. There is no
            ' Try block, so any error reaches the caller without being logged.
            Dim colMatricula As New CLS_Template_Field_Collection

            'Se define el estándar de la Plantilla 
            '  tratar de no ir más allá de 10pt de interlinea 
            '  ni de 5pt de espacio entre las cajas

            Dim objStruct As New CLS_Template_Fields
            With objStruct
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Serie"
                ' Serie is given no Length, so it keeps the CLS_Template_Fields default, while the
                ' other two fields are set to 50.
                .FieldName = "Serie"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            colMatricula.Add(objStruct)

            objStruct = New CLS_Template_Fields
            With objStruct
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Descripcion"
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Letter = ""
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
            End With
            colMatricula.Add(objStruct)

            objStruct = New CLS_Template_Fields
            With objStruct
                .BaseField = 3
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "NextFol"
                .FieldName = "NextFol"
                .FieldType = "NUMERO"
                .isMandatory = True
                ' NextFol is the only numeric field and the only one with a letter, A.
                .Letter = "A"
                .Length = 50
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 15
            End With
            colMatricula.Add(objStruct)

            Return colMatricula
        End Function

#End Region

    End Class


End Namespace
