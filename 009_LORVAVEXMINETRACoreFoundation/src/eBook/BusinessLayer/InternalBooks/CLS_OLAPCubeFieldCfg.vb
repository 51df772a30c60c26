Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks
''' <summary>
''' Catalog book for the fields of a data cube. Static methods persist one field configuration, and
''' the instance side supplies name, version and form layout.
''' </summary>
Public Class CLS_OLAPCubeFieldCfg
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Campos"
    Public Const m_BookName As String = "eOLAPCubeField_Sist"
    Public Const m_BookDescription As String = "Campos del Cubo de Datos"
    Private Const m_Version As String = "3.6.5.3"
    Public Const m_FixedTableName As Boolean = True
#End Region

#Region "Propiedades de la Interface"
    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property
#End Region

#Region "Metodos Estáticos"

    Public Shared Function GetEntityObject(Id As Integer) As CLS_OLAPCubeFieldsCfgInfo
        Return eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' Saves one field configuration and returns its Id. An Id of 0 means new: Insert runs and its
    ''' result is written back onto FieldCfg, so the caller's object holds the new key. Any other
    ''' Id, negative included, goes to Update. A Nothing argument skips everything and returns 0.
    ''' </summary>
    Public Shared Function Save(FieldCfg As CLS_OLAPCubeFieldsCfgInfo) As Integer
        Try
            If FieldCfg IsNot Nothing Then
                With FieldCfg
                    ' ConfigurationIsValid never returns False. It either returns True or throws,
                    ' so this test only decides whether an exception escapes.
                    If ConfigurationIsValid(FieldCfg) Then
                        If .Id = 0 Then
                            .Id = eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.Insert(FieldCfg)
                        Else
                            eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.Update(FieldCfg)
                        End If
                        Return .Id
                    End If
                End With
            End If
        Catch ex As Exception
            ' Validation messages arrive here already prefixed, so a missing caption reaches the
            ' caller as "CLS_OLAPCubeFieldCfg.Save: CLS_OLAPCubeFieldCfg.ConfigurationIsValid:
            ' Debe especificar el titulo del campo." The rethrow is a plain Exception holding only
            ' that text, so the original exception type is lost.
            Dim errMsg As String = String.Format("CLS_OLAPCubeFieldCfg.Save: {0}", ex.Message)
            Console.WriteLine(errMsg)
            Throw New Exception(errMsg)
        End Try
    End Function

    ''' <summary>
    ''' Rules for saving are that Caption and FieldName must be non-empty and OLAPCubeId at least 1.
    ''' Width, formatString, formatType and area are not checked, so the form's mandatory flags on
    ''' the last three are not enforced on save. A Nothing configuration passes.
    ''' </summary>
    Private Shared Function ConfigurationIsValid(FieldCfg As CLS_OLAPCubeFieldsCfgInfo) As Boolean
        Try
            If FieldCfg IsNot Nothing Then
                With FieldCfg
                    If String.IsNullOrEmpty(.Caption) Then
                        Throw New Exception("Debe especificar el titulo del campo.")
                    End If
                    If String.IsNullOrEmpty(.FieldName) Then
                        Throw New Exception("Debe especificar el nombre del campo.")
                    End If
                    ' Zero and negative cube ids both fail.
                    If .OLAPCubeId <= 0 Then
                        Throw New Exception("Debe especificar el cubo a ejecutar.")
                    End If
                End With
            End If
            Return True
        Catch ex As Exception
            Dim errMsg As String = String.Format("CLS_OLAPCubeFieldCfg.ConfigurationIsValid: {0}", ex.Message)
            Console.WriteLine(errMsg)
            Throw New Exception(errMsg)
        End Try
    End Function
#End Region

    Public Function FindBy(FieldCfgInfo As CLS_OLAPCubeFieldsCfgInfo) As List(Of CLS_OLAPCubeFieldsCfgInfo)
        Return eBOOK.DataLayer.InternalBooks.CLS_OLAPCubeFieldCfg.FindBy(FieldCfgInfo)
    End Function

#Region "Propiedades de la Interface"
    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Returns a literal True. m_FixedTableName is not read here, so editing that constant alone
    ''' does not change this property.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Builds the form layout, one entry per field. Entries stack 20 units apart from Coord_Y 5 (5,
    ''' 25, 45 ... 125) at the same Coord_X, so a new field goes at the next step of 20.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim result As eBOOK.BusinessLayer.CLS_Template_Field_Collection = Nothing
        Try
            Dim FieldCollection As New eBOOK.BusinessLayer.CLS_Template_Field_Collection

            Dim FieldInfo As New CLS_Template_Fields
            ' ****************************************************
            ' *** SECCION: GENERALES
            ' ****************************************************
            With FieldInfo
                ' Length is left unset on this entry, so it keeps the CLS_Template_Fields default
                ' rather than the 50 used below.
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Titulo"
                .FieldName = "caption"
                .FieldType = "TEXTO"
                ' Mandatory here agrees with the Caption check in ConfigurationIsValid.
                .isMandatory = True
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 0
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 25                                   ' coordenada Y
                .Description = "Campo"              ' titulo para mostrar
                .FieldName = "fieldname"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 4                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 45                                   ' coordenada Y
                .Description = "Ancho"              ' titulo para mostrar
                .FieldName = "width"                ' nombre del campo
                .FieldType = "NUMERO"                ' tipo del campo
                ' The only optional field in this layout. Save does not check width either.
                .isMandatory = False                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = "B"                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 12                              ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 65                                   ' coordenada Y
                .Description = "Id del Cubo"              ' titulo para mostrar
                .FieldName = "OLAPCubeId"                ' nombre del campo
                .FieldType = "NUMERO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = "C"                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 16                              ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 85                                   ' coordenada Y
                .Description = "cellformat->formatString"              ' titulo para mostrar
                .FieldName = "formatString"                ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 20                              ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 105                                   ' coordenada Y
                .Description = "cellformat->formatType"              ' titulo para mostrar
                .FieldName = "formatType"                ' nombre del campo
                .FieldType = "NUMERO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = "C"                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 24                              ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 125                                   ' coordenada Y
                .Description = "Area"              ' titulo para mostrar
                .FieldName = "area"                ' nombre del campo
                .FieldType = "NUMERO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = "C"                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 28                              ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            result = FieldCollection
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_OLAPCubeFieldCfg.GetTemplateFieldStruct: {0}", ex.Message))
            Throw ex
        End Try
        ' Reached only after the collection is complete, because any failure rethrows, so the
        ' result is never Nothing.
        Return result
    End Function


End Class
End Namespace
