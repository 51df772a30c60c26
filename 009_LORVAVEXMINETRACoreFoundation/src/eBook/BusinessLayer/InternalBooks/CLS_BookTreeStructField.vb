' Handles the individual field rows of a tree configuration. Shared methods validate one row and
' insert or update it through the data layer, while the instance members describe this internal
' book for IInternalBook. CLS_BookTreeStructCfg.Save calls Save once for each entry in its
' FieldCfg list, after stamping each entry with the configuration's Id, which validation here
' requires to be positive. Errors are printed to the console and rethrown with the method name as
' a prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_BookTreeStructField
    Inherits CLS_InternalBook
    Implements IInternalBook

    Private Const m_BookName As String = "TreeStructFields_Sist"
    Private Const m_BookDescription As String = "Configuracion de Campos del Arbol"
    Private Const m_Version As String = "3.6.5.3"
    Public Const m_FixedTableName As Boolean = True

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

    ''' <summary>
    ''' GetEntityObject and FindBy are shared and need no instance; they go straight to the
    ''' data-layer class.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Integer) As CLS_BookTreeStructFieldInfo
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.GetEntityObject(Id)
    End Function


    ''' <summary>
    ''' Returns whatever the data layer's Insert or Update returns: an Id of 0 selects Insert, and
    ''' any other Id selects Update. A Nothing argument skips everything and yields Integer's
    ''' default, 0. A non-null input always reaches one of the two data calls or ends in an
    ''' exception, since ConfigurationIsValid returns True or throws.
    ''' </summary>
    Public Shared Function Save(FieldCfg As CLS_BookTreeStructFieldInfo) As Integer
        Try
            If FieldCfg IsNot Nothing Then
                With FieldCfg
                    If ConfigurationIsValid(FieldCfg) Then

                        'Aquí debo insertar/actualizar el arbol
                        If .Id = 0 Then
                            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.Insert(FieldCfg)
                        Else
                            Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.Update(FieldCfg)
                        End If

                    End If
                End With
            End If
        Catch ex As Exception
            ' Validation messages arrive doubly prefixed, for example
            ' "CLS_BookTreeStructField.Save: CLS_BookTreeStructField.ConfigurationIsValid: Debe
            ' especificar el nombre del campo." The original exception is not attached.
            Dim strMsg As String = String.Format("CLS_BookTreeStructField.Save: {0}", ex.Message)
            Console.WriteLine(strMsg)
            Throw New Exception(strMsg)
        End Try
    End Function

    ''' <summary>
    ''' Checks FieldName, then FieldDescription, then TreeCfgId &gt; 0, and reports only the first
    ''' failure; a Nothing argument returns True. The TreeCfgId rule means a field row cannot be
    ''' saved until its parent configuration has been stored and has an Id.
    ''' </summary>
    Private Shared Function ConfigurationIsValid(FieldCfg As CLS_BookTreeStructFieldInfo) As Boolean
        Try
            If FieldCfg IsNot Nothing Then
                With FieldCfg
                    If String.IsNullOrEmpty(.FieldName) Then Throw New Exception("Debe especificar el nombre del campo.")
                    If String.IsNullOrEmpty(.FieldDescription) Then Throw New Exception("Debe especificar la descripción del campo.")
                    If .TreeCfgId <= 0 Then Throw New Exception("Debe especificar el id de la configuración a la cual pertenece este campo.")

                End With
            End If
            Return True
        Catch ex As Exception
            Dim strMsg As String = String.Format("CLS_BookTreeStructField.ConfigurationIsValid: {0}", ex.Message)
            Console.WriteLine(strMsg)
            Throw New Exception(strMsg)
        End Try
    End Function

    Public Shared Function FindBy(FieldCfgInfo As CLS_BookTreeStructFieldInfo) As List(Of CLS_BookTreeStructFieldInfo)
        Return LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.FindBy(FieldCfgInfo)
    End Function


    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Returns a new four-field description of this book's header section: TreeCfgId, FieldName,
    ''' FieldDesc and ColOrder. The fields are stacked at Coord_X 5, with Coord_Y stepping by 20 and
    ''' TabIndex by 4. Only TreeCfgId is not read-only.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

        Dim result As CLS_Template_Field_Collection = Nothing

        Try
            Dim collection As New CLS_Template_Field_Collection
            Dim fld As CLS_Template_Fields

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Id de Configuracion"
                .FieldName = "TreeCfgId"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Campo"
                .FieldName = "FieldName"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
            End With
            collection.Add(fld)


            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Descripcion"
                .FieldName = "FieldDesc"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 8
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Orden"
                .FieldName = "ColOrder"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "B"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 12
            End With
            collection.Add(fld)

            result = collection

        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookTreeStructField.GetTemplateFieldStruct: {0}", ex.Message))
            ' After logging, Throw ex rethrows the same exception object, which restarts its stack
            ' trace at this line.
            Throw ex
        End Try

        Return result

    End Function


End Class
End Namespace
