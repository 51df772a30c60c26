Imports System.Data
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.EVRERA.GLOBAL
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.EVRERA.DataAccess

Namespace CRM.BusinessLayer
Public Class CLS_ClientSubsetBAL

    Public Const BookName As String = "iCRM_ClientSubset"
    Private Const ViewPrefix As String = "uvw_"

    ''' <summary>
    ''' Passes straight through to the data layer, so a missing Id gives whatever the data layer
    ''' returns.
    ''' </summary>
    Public Shared Function GetEntityObject(Id As Integer) As CLS_ClientSubsetInfo
        Dim res As CLS_ClientSubsetInfo
        res = CLS_ClientSubsetDAL.GetEntityObject(Id)
        Return res
    End Function

    ''' <summary>
    ''' Función que actualiza o inserta una configuración de vista.
    ''' Si el Id que recibe como parámetro es igual a cero lo inserta en caso contrario lo actualiza.
    ''' </summary>
    ''' <param name="ViewConfig">Clase que contiene la configuración a relaizar.</param>
    ''' <returns>Integer</returns>
    Public Shared Function Save(ViewConfig As CLS_ClientSubsetInfo) As Integer
        Try
            ' ConfigurationIsValid throws instead of returning False when Nombre or Sentencia is
            ' missing, so the Else branch is reached only when ViewConfig is Nothing.
            If (ViewConfig IsNot Nothing AndAlso ConfigurationIsValid(ViewConfig)) Then
                Dim ViewName As String
                ViewName = ViewPrefix & ViewConfig.Nombre
                ' The view is created before the record is written, so if the insert or update
                ' below fails, the view can remain in the database without a matching record.
                SqlHelper.CreateView(ViewName, ViewConfig.Sentencia)
                ' An Id of 0 marks a new subset and returns the key produced by Insert; an update
                ' returns the Id the caller already supplied.
                If (ViewConfig.Id = 0) Then
                    Dim id As Integer
                    id = CLS_ClientSubsetDAL.Insert(ViewConfig)
                    Return id
                Else
                    CLS_ClientSubsetDAL.Update(ViewConfig)
                    Return ViewConfig.Id
                End If
            Else
                Throw New Exception("No recibí los parámetros completos para poder realizar la operación.")
            End If
        Catch ex As Exception
            ' Any failure, including the validation exceptions, is written to the console and
            ' thrown again as a new Exception with only the prefixed message.
            Dim s As String
            s = String.Format("CLS_ClienSubsetBAL.Save: {0}", ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function

    ''' <summary>
    ''' Función que valida los valores obligatorios que necesita la tabla de la base de datos.
    ''' </summary>
    ''' <param name="ViewConfig">Clase que contiene la configuración a relaizar.</param>
    ''' <returns>True / False</returns>
    Public Shared Function ConfigurationIsValid(ViewConfig As CLS_ClientSubsetInfo) As Boolean
        ' Each missing value throws its own message, so this function never returns False; callers
        ' must catch the exception instead of testing the result.
        If (ViewConfig Is Nothing) Then
            Throw New Exception("No recibí la configuración de la vista.")
        End If
        ' String.IsNullOrEmpty rejects both Nothing and "", but a name made only of spaces passes.
        If (String.IsNullOrEmpty(ViewConfig.Nombre)) Then
            Throw New Exception("Debe especificar el nombre de la vista.")
        End If
        If (String.IsNullOrEmpty(ViewConfig.Sentencia)) Then
            Throw New Exception("Debe especificar la sentencia a utilizar para la vista.")
        End If
        Return True
    End Function

    ''' <summary>
    ''' Función que realiza una consulta en la base de datos filtrada por el objeto ViewConfig pasado por referencia.
    ''' </summary>
    ''' <param name="ViewConfig">Clase que contiene la configuración a relaizar.</param>
    ''' <returns>List(Of CLS_ClientSubsetInfo)</returns>
    Public Shared Function FindBy(ViewConfig As CLS_ClientSubsetInfo) As List(Of CLS_ClientSubsetInfo)
        Return CLS_ClientSubsetDAL.FindBy(ViewConfig)
    End Function

    ''' <summary>
    ''' Función que regresa la estructura del Book para crear la configuración de vistas.
    ''' </summary>
    ''' <returns>CLS_BookStructure</returns>
    Public Shared Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
        Try
            Dim Desc As String = "Book para almacenar la configuración de los subconjuntos del iClientSubset."
            Dim MyCLS_BookInfo As New CLS_BookInfo
            ' Folio counting starts at 1, and the current global user is recorded as the last user
            ' of the book.
            With MyCLS_BookInfo
                .ActualFolio = 1
                .InitialFolio = 1
                .LastUser = gUsuario.Login
                .Name = BookName
                .Description = "Books iClientSubset"
                .Status = 0
            End With
            ' The three fields are stacked at Y 5, 25 and 45 with TabIndex 0, 5 and 10, so tabbing
            ' moves top to bottom.
            Dim MyCLS_Template_Fields_Collection As New CLS_Template_Field_Collection
            Dim MyCLS_Template_Fields As New CLS_Template_Fields
            With MyCLS_Template_Fields
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Nombre del SubConjunto"
                .Documentation = "Nombre del SubConjunto"
                .FieldName = "Nombre"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
                .Width = 300
            End With
            MyCLS_Template_Fields_Collection.Add(MyCLS_Template_Fields)

            MyCLS_Template_Fields = New CLS_Template_Fields
            With MyCLS_Template_Fields
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Descripción"
                .Documentation = "Contiene la descripción de lo que hace el subconjunto."
                .FieldName = "Descripcion"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 500
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 5
                .Width = 500
            End With
            MyCLS_Template_Fields_Collection.Add(MyCLS_Template_Fields)

            ' Sentencia gets Length 4000 to fit longer SQL and is not mandatory in the template,
            ' although ConfigurationIsValid requires it before Save will create the view.
            MyCLS_Template_Fields = New CLS_Template_Fields
            With MyCLS_Template_Fields
                .BaseField = 0
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Sentencia"
                .Documentation = "Contiene la sentencia SQL que se ejecutará para realizar la operación."
                .FieldName = "Sentencia"
                .FieldType = "TEXTO"
                .isMandatory = False
                .Length = 4000
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 10
                .Width = 300
            End With
            MyCLS_Template_Fields_Collection.Add(MyCLS_Template_Fields)

            Dim MyCLS_Template As New CLS_Template
            With MyCLS_Template
                .Description = MyCLS_BookInfo.Name
                .Fields = MyCLS_Template_Fields_Collection
            End With

            Dim cls_bs As New CLS_BookStructure(AssemblyName, MyCLS_BookInfo, Desc, MyCLS_Template)
            Return cls_bs
        Catch ex As Exception
            Dim s As String
            s = String.Format("CLS_ClientSubsetBAL.GetBookStructure: {0}", ex.Message)
            Console.WriteLine(s)
            Throw New Exception(s)
        End Try
    End Function

    ''' <summary>
    ''' Función que devuelve el reporte simple de la tabla de configuraciones.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function GetSimpleReport() As DataTable
        Return CLS_ClientSubsetDAL.GetSimpleReport()
    End Function

    ''' <summary>
    ''' Función que devuelve los registros requeridos para un catálogo.
    ''' </summary>
    ''' <returns>DataTable</returns>
    Public Shared Function GetSimpleHelpTable() As DataTable
        Return CLS_ClientSubsetDAL.GetSimpleHelpTable()
    End Function

    ''' <summary>
    ''' Unlike Save, this skips ConfigurationIsValid, so an empty Nombre produces the bare view name
    ''' "uvw_".
    ''' </summary>
    Public Shared Function GetViewTable(ViewConfig As CLS_ClientSubsetInfo) As DataTable
        Dim dt As DataTable = Nothing
        If (ViewConfig IsNot Nothing) Then
            Dim ViewName As String
            ViewName = ViewPrefix & ViewConfig.Nombre
            dt = SqlHelper.SelectView(ViewName)
        Else
            Throw New Exception("No Recibí los parámetros necesarios para ejecutar esta función.")
        End If
        Return dt
    End Function

    ''' <summary>
    ''' Función que se encarga de crear la vista default.
    ''' </summary>
    Public Shared Sub CreateDefaultView()
        Try
            ' The instance is created only to call GetDefaultViewQuery, which this code uses as an
            ' instance method.
            Dim DAL As New CLS_ClientSubsetDAL
            Dim ViewConfig As New CLS_ClientSubsetInfo
            With ViewConfig
                .Nombre = "TODOS"
            End With
            Dim DefaultViews As New List(Of CLS_ClientSubsetInfo)
            ' The search uses a filter with only Nombre set; the empty list created above is
            ' replaced by the result, and both Nothing and an empty list count as no default.
            DefaultViews = FindBy(ViewConfig)
            If (DefaultViews Is Nothing OrElse DefaultViews.Count <= 0) Then
                Dim cvInfo As New CLS_ClientSubsetInfo
                With cvInfo
                    .Id = 0
                    .Nombre = "TODOS"
                    .Descripcion = "Todos los Clientes [vista default]"
                    .Sentencia = DAL.GetDefaultViewQuery()
                End With
                ' Id 0 sends this through the insert path, which first creates view "uvw_TODOS";
                ' the new Id is not used.
                Save(cvInfo)
            End If

        Catch ex As Exception
            ' Errors from FindBy or Save arrive here already prefixed by Save and get a second
            ' prefix.
            Throw New Exception("CreateDefaultView:" & ex.Message)
        End Try
    End Sub

End Class
End Namespace
