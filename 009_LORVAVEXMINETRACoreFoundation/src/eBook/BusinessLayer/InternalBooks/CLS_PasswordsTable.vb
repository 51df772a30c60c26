Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
''' <summary>
''' Catalog book over the user table. It copies users missing from the main user list, creates three
''' lookup helps over the header table, and describes the form fields. All data access goes through
''' one CLS_TabPassBook instance per object.
''' </summary>
Public Class CLS_PasswordsTable

    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Campos"
    Private Const m_BookName As String = "TabPass_Sistema"
    Private Const m_BookDescription As String = "Tabla de Usuarios"
    Private m_TabPassDAL As New eBOOK.DataLayer.InternalBooks.CLS_TabPassBook
    Private m_ConnectionStringObject As CLS_Config99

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

    Public Property ConnectionStringObject As CLS_Config99
        Get
            Return m_ConnectionStringObject
        End Get
        Set(value As CLS_Config99)
            ' Value must not be Nothing, since the next line reads its SystemConnectionString.
            ' Assigning again repoints the existing DAL instance instead of creating a new one.
            m_ConnectionStringObject = value
            m_TabPassDAL.ConnectionString = m_ConnectionStringObject.SystemConnectionString
        End Set
    End Property

    ''' <summary>
    ''' When the global config is Nothing the connection stays unset. GetOrCreateHelp and its two
    ''' variants read ConnectionStringObject.SystemConnectionString and fail until a caller assigns
    ''' ConnectionStringObject.
    ''' </summary>
    Public Sub New()
        If LORVAVEX.EVRERA.[GLOBAL].CONFIG IsNot Nothing Then
            Me.ConnectionStringObject = LORVAVEX.EVRERA.[GLOBAL].CONFIG
        End If
    End Sub

    ''' <summary>
    ''' Inserts every user from the main user list whose id has no match here. Existing rows are
    ''' never updated, so later changes to a user in the main list are not copied. A Nothing or
    ''' empty source table does nothing. With no Return statement the result is always 0 and carries
    ''' no count.
    ''' </summary>
    Public Function UpdateFromTabPass() As Integer
        Try
            Dim dtUsers As DataTable = LORVAVEX.EVRERA.Classes.CLS_USUARIO.GetAllUsuario_()
            If dtUsers IsNot Nothing AndAlso dtUsers.Rows.Count > 0 Then
                For Each aRow As DataRow In dtUsers.Rows
                    Dim aTabPass As New EntityObjects.InternalBooks.CLS_TabPassInfo
                    aTabPass.TabPass_Id = aRow("id").ToString.Trim
                    ' The filter carries only TabPass_Id at this point. The other fields are
                    ' filled only when no match comes back.
                    Dim aList As List(Of EntityObjects.InternalBooks.CLS_TabPassInfo) = m_TabPassDAL.FindBy(aTabPass)
                    If aList Is Nothing OrElse aList.Count <= 0 Then
                        With aTabPass
                            ' A NULL column reads as "" here, because DBNull.ToString returns an
                            ' empty string. A missing column throws and stops the whole copy.
                            .Codigo = aRow("codigo").ToString.Trim
                            .Email = aRow("email").ToString.Trim
                            .IdJefe = aRow("idjefe").ToString.Trim
                            .InicPw = aRow("inicpw").ToString.Trim
                            .Login = aRow("Login").ToString.Trim
                            .Nivel = aRow("nivel").ToString.Trim
                            .NombrePw = aRow("nombrepw").ToString.Trim
                            .Puesto = aRow("puesto").ToString.Trim
                            .TabPass_Id = aRow("id").ToString.Trim
                            .Usar_Email = aRow("usar_email").ToString.Trim
                        End With
                        ' Each user costs one FindBy and at most one Insert. The first failure
                        ' ends the loop, and users already passed to Insert are not undone here.
                        m_TabPassDAL.Insert(aTabPass)
                    End If
                Next
            End If
        Catch ex As Exception
            Console.WriteLine("CLS_PasswordsTable.CreateInitialCatalog: " & ex.Message)
            ' Rethrows the same exception object after writing its message to the console.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Goes straight to the DAL, so it needs the connection set as described at the constructor.
    ''' </summary>
    Public Function GetSimpleHelpTable() As DataTable
        Return m_TabPassDAL.GetSimpleHelpTable
    End Function

    ''' <summary>
    ''' Returns the Id of the help described as "AYUDA-Ejecutivos" over TabPass_Id and NOMBREPW,
    ''' creating it when absent. Returns 0 when the book is not registered. Unlike the two variants
    ''' below, errors come back wrapped with this method's name.
    ''' </summary>
    Public Function GetOrCreateHelp() As Integer

        Try
            Dim aMaestra As New eBOOK.BusinessLayer.CLS_Book
            Dim idLibro As Integer = aMaestra.GetId(m_BookName)
            Dim da_MAESTRA As New eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionStringObject.SystemConnectionString}
            ' Read before the idLibro check, so this query runs even when the book is not
            ' registered.
            Dim headerTableName As String = da_MAESTRA.GetHeaderTableName(m_BookName)
            If idLibro > 0 Then
                '***************************************************************************
                'Creamos los Ayudas de TODOS los campos
                '***************************************************************************
                Dim aHelpDal As New eBook.DataLayer.CLS_HELP
                Dim aHelpInfo As New eBook.EntityObjects.CLS_TabEstInfo
                aHelpInfo.Description = "AYUDA-Ejecutivos"
                ' Only Description is set on the filter, and the first result is returned as is.
                ' Its columns are not compared with the ones set below.
                Dim aHelpList As List(Of eBook.EntityObjects.CLS_TabEstInfo) = aHelpDal.FindBy(aHelpInfo)
                If aHelpList IsNot Nothing AndAlso aHelpList.Count > 0 Then
                    Return aHelpList(0).Id
                Else
                    ' not exist, then create
                    aHelpInfo.Field1 = "TabPass_Id"
                    aHelpInfo.Field2 = "NOMBREPW"
                    ' All three helps share this Code. For a book Id of 12 each gets "AF4-12", so
                    ' only the Description tells them apart.
                    aHelpInfo.Code = String.Format("AF4-{0}", idLibro.ToString)
                    aHelpInfo.Header1 = "Id"
                    aHelpInfo.Header2 = "Nombre"
                    ' The help reads from the book's header table, resolved by book name above.
                    aHelpInfo.TableName = headerTableName
                    Return aHelpDal.Insert(aHelpInfo)
                End If
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_PasswordsTable.GetOrCreateHelp: {0}", ex.Message))
            Throw New Exception(String.Format("CLS_PasswordsTable.GetOrCreateHelp: {0}", ex.Message))
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as GetOrCreateHelp, with a single NOMBREPW column under "AYUDA-Ejecutivos2".
    ''' There is no Try block, so data-layer errors propagate unwrapped, and an unregistered book
    ''' yields 0.
    ''' </summary>
    Public Function GetOrCreateHelpByName() As Integer

        Dim aMaestra As New eBOOK.BusinessLayer.CLS_Book
        Dim idLibro As Integer = aMaestra.GetId(m_BookName)
        Dim da_MAESTRA As New eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionStringObject.SystemConnectionString}
        Dim headerTableName As String = da_MAESTRA.GetHeaderTableName(m_BookName)
        If idLibro > 0 Then
            '***************************************************************************
            'Creamos los Ayudas de TODOS los campos
            '***************************************************************************
            Dim aHelpDal As New eBook.DataLayer.CLS_HELP
            Dim aHelpInfo As New eBook.EntityObjects.CLS_TabEstInfo
            aHelpInfo.Description = "AYUDA-Ejecutivos2"
            Dim aHelpList As List(Of eBook.EntityObjects.CLS_TabEstInfo) = aHelpDal.FindBy(aHelpInfo)
            If aHelpList IsNot Nothing AndAlso aHelpList.Count > 0 Then
                Return aHelpList(0).Id
            Else
                ' not exist, then create
                aHelpInfo.Field1 = "NOMBREPW"
                aHelpInfo.Code = String.Format("AF4-{0}", idLibro.ToString)
                aHelpInfo.Header1 = "Nombre"
                aHelpInfo.TableName = headerTableName
                Return aHelpDal.Insert(aHelpInfo)
            End If
        Else

        End If

    End Function

    ''' <summary>
    ''' Same pattern with INICPW and NOMBREPW under "AYUDA-Ejecutivos3". Errors propagate unwrapped
    ''' and an unregistered book yields 0.
    ''' </summary>
    Public Function GetOrCreateHelpByInitials() As Integer

        Dim aMaestra As New eBOOK.BusinessLayer.CLS_Book
        Dim idLibro As Integer = aMaestra.GetId(m_BookName)
        Dim da_MAESTRA As New eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionStringObject.SystemConnectionString}
        Dim headerTableName As String = da_MAESTRA.GetHeaderTableName(m_BookName)
        If idLibro > 0 Then
            '***************************************************************************
            'Creamos los Ayudas de TODOS los campos
            '***************************************************************************
            Dim aHelpDal As New eBook.DataLayer.CLS_HELP
            Dim aHelpInfo As New eBook.EntityObjects.CLS_TabEstInfo
            aHelpInfo.Description = "AYUDA-Ejecutivos3"
            Dim aHelpList As List(Of eBook.EntityObjects.CLS_TabEstInfo) = aHelpDal.FindBy(aHelpInfo)
            If aHelpList IsNot Nothing AndAlso aHelpList.Count > 0 Then
                Return aHelpList(0).Id
            Else
                ' not exist, then create
                aHelpInfo.Field1 = "INICPW"
                aHelpInfo.Field2 = "NOMBREPW"
                aHelpInfo.Code = String.Format("AF4-{0}", idLibro.ToString)
                aHelpInfo.Header1 = "Iniciales"
                aHelpInfo.Header2 = "Nombre"
                aHelpInfo.TableName = headerTableName
                Return aHelpDal.Insert(aHelpInfo)
            End If
        Else

        End If

    End Function


#Region "Propiedades de la Interface"

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' Returns a literal True. m_FixedTableName is not read here.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Form layout for the user table. Fields stack 20 units apart from Coord_Y 5 to 185, all share
    ''' TabIndex 0, and every one is read-only and mandatory.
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
                .Coord_X = 5
                .Coord_Y = 5                                   ' coordenada Y
                .Description = "Id"              ' titulo para mostrar
                .FieldName = "TabPass_Id"            ' nombre del campo
                ' The only key field. It holds the same id that UpdateFromTabPass copies from the
                ' main user list.
                .FieldType = "CLAVE"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 25                                   ' coordenada Y
                .Description = "Iniciales"              ' titulo para mostrar
                .FieldName = "INICPW"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                ' Text fields here use Length 1000, against 50 for the id and Login.
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 45                                   ' coordenada Y
                .Description = "Nombre"              ' titulo para mostrar
                .FieldName = "NOMBREPW"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 65                                   ' coordenada Y
                .Description = "Puesto"              ' titulo para mostrar
                .FieldName = "PUESTO"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 85                                   ' coordenada Y
                .Description = "Nivel"              ' titulo para mostrar
                .FieldName = "NIVEL"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 105                                   ' coordenada Y
                .Description = "Email"              ' titulo para mostrar
                .FieldName = "EMAIL"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 125                                   ' coordenada Y
                .Description = "Codigo"              ' titulo para mostrar
                .FieldName = "CODIGO"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 145                                   ' coordenada Y
                .Description = "IdJefe"              ' titulo para mostrar
                .FieldName = "IDJEFE"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 165                                   ' coordenada Y
                .Description = "Usar Email"              ' titulo para mostrar
                .FieldName = "USAR_EMAIL"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 1000                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            FieldInfo = New CLS_Template_Fields
            With FieldInfo
                .Coord_X = 5
                .Coord_Y = 185                                   ' coordenada Y
                .Description = "Login"              ' titulo para mostrar
                .FieldName = "Login"            ' nombre del campo
                .FieldType = "TEXTO"                ' tipo del campo
                .isMandatory = True                            ' es obligatorio??
                .Length = 50                   ' tamaño del campo en pixeles
                ' letra debe ser alfabetico
                .Letter = ""                                ' formato para mostrar el campo
                .Read_Only = True                           ' Solo lectura?
                .SectionType = "E"                          ' tipo de seccion: Encabezado
                .TabIndex = 0                               ' orden del tabulador
            End With
            FieldCollection.Add(FieldInfo)

            result = FieldCollection
        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_PasswordsTable.GetTemplateFieldStruct: {0}", ex.Message))
            Throw ex
        End Try
        Return result
    End Function

End Class
End Namespace
