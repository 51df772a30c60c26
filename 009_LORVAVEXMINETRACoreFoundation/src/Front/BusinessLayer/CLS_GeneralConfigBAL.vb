' Business logic for the front office's general-configuration book: it loads and saves the
' configuration entity through CLS_GeneralConfigDAL and describes the book's layout.
' GetBookStructure builds a CLS_BookInfo header and a CLS_Template whose fields come from
' FieldCollection, then joins them into a CLS_BookStructure. Save and both builders catch any
' error, write a message prefixed with a method tag to the console and throw a new Exception that
' carries only that text.
Imports LORVAVEX.MINETRA.CoreFoundation.Front.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]

Namespace Front.BusinessLayer

    Public Class CLS_GeneralConfigBAL

        ''' <summary>
        ''' Copied from the data layer constant so both layers name the same book, and it becomes
        ''' the book's name in GetBookStructure.
        ''' </summary>
        Public Const BookName As String = CLS_GeneralConfigDAL.BookName

        ''' <summary>
        ''' Delegates straight to the data layer with no try block, so any exception reaches the
        ''' caller without the prefixed message.
        ''' </summary>
        Public Shared Function GetEntityObject() As EntityObjects.CLS_GeneralConfigInfo
            Return CLS_GeneralConfigDAL.GetEntityObject
        End Function

        ''' <summary>
        ''' Returns whatever Insert or Update returns. A Nothing argument raises an exception that
        ''' the method's own Catch rewraps, so the caller sees "CLS_GeneralConfig_BAO.Save: "
        ''' followed by the original text.
        ''' </summary>
        Public Shared Function Save(GeneralCfg As EntityObjects.CLS_GeneralConfigInfo) As Integer
            Try
                If GeneralCfg Is Nothing Then Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                With GeneralCfg
                    ' An Id of 0 is treated as a record not yet stored, so it is inserted; any
                    ' other Id, negative ones included, goes to Update.
                    If .Id = 0 Then
                        Return CLS_GeneralConfigDAL.Insert(GeneralCfg)
                    Else
                        Return CLS_GeneralConfigDAL.Update(GeneralCfg)
                    End If
                End With
            Catch ex As Exception
                ' Callers matching on this message must expect the "CLS_GeneralConfig_BAO.Save"
                ' tag.
                Dim msg As String = String.Format("CLS_GeneralConfig_BAO.Save: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Defines eight numeric book-id fields with letters A to H. All have X = 5, length 50,
        ''' section 'E' and are editable. Y grows by 20 from 5 to 145 and TabIndex by 4 from 0 to
        ''' 28. The first four are mandatory and the last four are optional.
        ''' </summary>
        Public Shared Function FieldCollection() As CLS_Template_Field_Collection
            Try
                Dim ColF As New CLS_Template_Field_Collection
                ' objF gets a new instance before each block, so the collection holds eight
                ' distinct objects; reusing one instance would add the same object eight times
                ' with only the last values.
                Dim objF As eBook.BusinessLayer.CLS_Template_Fields
                'Campo bookid de la Db_capct
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    ' Each following field sits 20 units lower: 5, 25, 45 and so on up to 145 for
                    ' the eighth.
                    .Coord_Y = 5
                    .Description = "Book Db_Capct"
                    .Documentation = "Id del book donde se encuentran los datos de la db_capct."
                    .FieldName = "Db_CapctBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    ' TabIndex steps by 4 per field (0, 4, 8 … 28), so the tab order follows the
                    ' vertical order.
                    .TabIndex = 0
                End With
                ColF.Add(objF)
                'Campo bookid de la DB_Datos
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Book Db_Datos"
                    .Documentation = "Id del book donde se encuentran los datos de la db_datos."
                    .FieldName = "Db_DatosBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With
                ColF.Add(objF)
                'Campo bookid de la Tab_est
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Book Tab_est"
                    .Documentation = "Id del book donde se encuentran los datos de la tab_est."
                    .FieldName = "Tab_EstBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                End With
                ColF.Add(objF)
                'Campo bookid de la Tabcia
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Book TabCia"
                    .Documentation = "Id del book donde se encuentran los datos de la tabcia73"
                    .FieldName = "Tabcia73BookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "D"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                End With
                ColF.Add(objF)
                'Campo bookid de la Tab_ht
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Book Tab_ht"
                    .Documentation = "Id del book donde se encuentran los datos de la tab_ht"
                    .FieldName = "Tab_htBookId"
                    .FieldType = "NUMERO"
                    ' From here on the fields are optional; only the first four (letters A to D)
                    ' are mandatory.
                    .isMandatory = False
                    .Length = 50
                    .Letter = "E"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 16
                End With
                ColF.Add(objF)
                'Campo bookid de la Tab_tc
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Book Tab_tc"
                    .Documentation = "Id del book donde se encuentran los datos de la tab_tc"
                    .FieldName = "Tab_tcBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "F"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 20
                End With
                ColF.Add(objF)
                'Campo bookid de la Tabconf
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 125
                    .Description = "Book TabConf"
                    .Documentation = "Id del book donde se encuentran los datos de la tabconf"
                    .FieldName = "TabConfBookId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "G"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 24
                End With
                ColF.Add(objF)
                'Campo bookid de la FR240010
                objF = New eBook.BusinessLayer.CLS_Template_Fields
                With objF
                    .Coord_X = 5
                    .Coord_Y = 145
                    .Description = "Book FR240010"
                    .Documentation = "Id del book donde se encuentran los datos que se suben de la tabla FR240010"
                    .FieldName = "FR240010BookId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .Length = 50
                    .Letter = "H"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 28
                End With
                ColF.Add(objF)
                'Retorno el resultado
                Return ColF
            Catch ex As Exception
                ' The tag here is "CLS_GeneralconfigBAL.FieldCollection", which callers can use to
                ' tell where the failure came from.
                Dim msg As String = String.Format("CLS_GeneralconfigBAL.FieldCollection: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Uses the current user's login, so gUsuario must be set before the call; any failure
        ''' comes back as an Exception tagged "CLS_GeneralConfigBAL.BookStructure". AssemblyName is
        ''' passed unchanged to the CLS_BookStructure constructor.
        ''' </summary>
        Public Shared Function GetBookStructure(AssemblyName As String) As eBook.BusinessLayer.CLS_BookStructure
            Try
                'Datos del nuevo libro (EntityObject)
                Dim BookObjDesc As String = "Book para almacenar los datos la configuración general de los books del front office."
                Dim BookObj As New CLS_BookInfo
                With BookObj
                    ' The actual and initial folio both start at 1.
                    .ActualFolio = 1
                    .InitialFolio = 1
                    ' If gUsuario is not set this line fails, and the Catch below reports it with
                    ' the BookStructure tag.
                    .LastUser = gUsuario.Login
                    .Name = BookName
                    .Description = "Configuración General"
                    .Status = 0
                End With
                'CreaciÓn del Template del Nuevo Book
                Dim BookPlantilla As New eBook.BusinessLayer.CLS_Template
                With BookPlantilla
                    ' The template description is the book name (the BookName constant), not the
                    ' shorter "Configuración General" label.
                    .Description = BookObj.Name
                    ' Each call builds a new field collection, so separate book structures never
                    ' share template field objects.
                    .Fields = FieldCollection()
                End With
                'Creación de la estructura del Nuevo Book
                Dim BookStruct As New eBook.BusinessLayer.CLS_BookStructure(AssemblyName, BookObj, BookObjDesc, BookPlantilla)
                Return BookStruct
            Catch ex As Exception
                Dim msg As String = String.Format("CLS_GeneralConfigBAL.BookStructure: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function
    End Class

End Namespace
