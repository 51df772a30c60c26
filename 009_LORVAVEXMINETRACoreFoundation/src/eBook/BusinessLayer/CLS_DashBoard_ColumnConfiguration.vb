' Wraps a DataLayer.CLS_CONF_NIVEL record as a dashboard column configuration, with English
' property names and an enum in place of the Tipo text code. Constructors load from an id or a
' record through LoadObject. Convert2DataObject maps the other way. The shared FindBy turns the
' fields set on a sample object into a filter record and wraps each match. The codes NIVEL, DEPTO,
' DATO and FORMULA are translated by three matching Select Case blocks, so adding a type means
' editing all three.
Namespace eBook.BusinessLayer
Public Class CLS_DashBoard_ColumnConfiguration
    Public Enum eConfigurationType
        Level
        Department
        Data
        Formula
    End Enum

    Property Id As Integer
    Property ColumnName As String = ""
    Property DescriptionColumn As String = ""
    ''' <summary>
    ''' Starts at -1, which is not an enum member. It stays -1 when the stored Tipo matches none of
    ''' the four codes, and FindBy reads any negative value as no type filter.
    ''' </summary>
    Property ColumnType As eConfigurationType = -1
    Property Order As Integer
    Property DashBoardId As Integer
    Property Status As String = ""
    Property Hide As Boolean
    Property ShowPercentage As Boolean

    Sub New()

    End Sub
    Sub New(ByVal Id As Integer)
        Me.LoadObject(New DataLayer.CLS_CONF_NIVEL(Id))
    End Sub
    Sub New(ByVal ColumnConfig As DataLayer.CLS_CONF_NIVEL)
        Me.LoadObject(ColumnConfig)
    End Sub

    ''' <summary>
    ''' Copies the record field by field, and a Nothing record leaves every property at its default
    ''' instead of failing. Columna, Tipo and Col_Descri are trimmed, so a Nothing in any of them
    ''' raises and is reported as a LoadObject error.
    ''' </summary>
    Private Sub LoadObject(ByVal ColumnCfg As DataLayer.CLS_CONF_NIVEL)
        Try
            If ColumnCfg IsNot Nothing Then
                With ColumnCfg
                    Me.ColumnName = .Columna.Trim

                    ' Tipo is compared trimmed and uppercased, so " dato " maps to Data, and an
                    ' unknown code sets nothing.
                    Select Case .Tipo.Trim.ToUpper
                        Case "NIVEL"
                            Me.ColumnType = eConfigurationType.Level
                        Case "DEPTO"
                            Me.ColumnType = eConfigurationType.Department
                        Case "DATO"
                            Me.ColumnType = eConfigurationType.Data
                        Case "FORMULA"
                            Me.ColumnType = eConfigurationType.Formula
                    End Select

                    Me.DashBoardId = .Tablero
                    Me.DescriptionColumn = .Col_Descri.Trim
                    Me.Hide = .Ocultar
                    ' IdTablero feeds Id while Tablero feeds DashBoardId, and the other two
                    ' methods use the same pairing.
                    Me.Id = .IdTablero
                    Me.Order = .Orden
                    Me.ShowPercentage = .ShowPercentage
                    Me.Status = .Estatus
                End With
            End If
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_DashBoard_ColumnConfiguration.LoadObject: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh record from the current properties instead of reusing the loaded one. When
    ''' ColumnType is -1, no case matches and Tipo keeps the new record's default.
    ''' </summary>
    Public Function Convert2DataObject() As DataLayer.CLS_CONF_NIVEL
        Dim objColumnCfg As DataLayer.CLS_CONF_NIVEL = Nothing

        Try
            Dim column As New DataLayer.CLS_CONF_NIVEL
            With column
                .Col_Descri = Me.DescriptionColumn
                .Columna = Me.ColumnName
                .Estatus = Me.Status
                .IdTablero = Me.Id
                .Ocultar = Me.Hide
                .Orden = Me.Order
                .ShowPercentage = Me.ShowPercentage
                .Tablero = Me.DashBoardId

                Select Case Me.ColumnType
                    Case eConfigurationType.Data
                        .Tipo = "DATO"
                    Case eConfigurationType.Department
                        .Tipo = "DEPTO"
                    Case eConfigurationType.Formula
                        .Tipo = "FORMULA"
                    Case eConfigurationType.Level
                        .Tipo = "NIVEL"
                End Select
            End With
            objColumnCfg = column
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_DashBoard_ColumnConfiguration.Convert2DataObject: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return objColumnCfg
    End Function

    ''' <summary>
    ''' Works as a query by example. Each property is compared with a freshly built default
    ''' instance, and only the ones that differ are copied into a blank record passed to the
    ''' DataLayer FindBy. Hide and ShowPercentage are never filters, and a value of 0 for Id, Order
    ''' or DashBoardId cannot be searched for. Returns Nothing, not an empty list, for a Nothing
    ''' argument or no matches.
    ''' </summary>
    Public Shared Function FindBy(ByVal ColumnCfg As CLS_DashBoard_ColumnConfiguration) As List(Of CLS_DashBoard_ColumnConfiguration)
        Dim lstColumnCfg As List(Of CLS_DashBoard_ColumnConfiguration) = Nothing

        Try
            If ColumnCfg IsNot Nothing Then
                Dim val As New CLS_DashBoard_ColumnConfiguration
                Dim lstData As List(Of DataLayer.CLS_CONF_NIVEL)
                Dim obj As New DataLayer.CLS_CONF_NIVEL
                With ColumnCfg
                    ' Blank or whitespace-only names count as unset, and the name is trimmed
                    ' before it is used as a filter.
                    If .ColumnName.Trim.ToUpper <> val.ColumnName.Trim.ToUpper Then
                        obj.Columna = .ColumnName.Trim
                    End If
                    If CInt(.ColumnType) >= 0 Then
                        Select Case .ColumnType
                            Case eConfigurationType.Level
                                obj.Tipo = "NIVEL"
                            Case eConfigurationType.Department
                                obj.Tipo = "DEPTO"
                            Case eConfigurationType.Data
                                obj.Tipo = "DATO"
                            Case eConfigurationType.Formula
                                obj.Tipo = "FORMULA"
                        End Select

                    End If
                    If .DashBoardId <> val.DashBoardId Then
                        obj.Tablero = .DashBoardId
                    End If
                    If .DescriptionColumn.Trim.ToUpper <> val.DescriptionColumn.Trim.ToUpper Then
                        obj.Col_Descri = .DescriptionColumn
                    End If
                    If .Id <> val.Id Then
                        obj.IdTablero = .Id
                    End If
                    If .Order <> val.Order Then
                        obj.Orden = .Order
                    End If
                    ' Status is compared untrimmed and case-sensitively, so a value of " " still
                    ' becomes a filter.
                    If .Status <> val.Status Then
                        obj.Estatus = .Status
                    End If

                End With

                lstData = DataLayer.CLS_CONF_NIVEL.FindBy(obj)
                If lstData IsNot Nothing AndAlso lstData.Count > 0 Then
                    Dim lst As New List(Of CLS_DashBoard_ColumnConfiguration)
                    ' Nothing entries are skipped, and each other record is wrapped through the
                    ' record constructor and so through LoadObject.
                    For Each items As DataLayer.CLS_CONF_NIVEL In lstData
                        If items IsNot Nothing Then
                            lst.Add(New CLS_DashBoard_ColumnConfiguration(items))
                        End If
                    Next
                    lstColumnCfg = lst
                    Exit Try
                End If
            End If
        Catch ex As Exception
            Dim ErrMsg As String = "CLS_DashBoard_ColumnConfiguration.FindBy: " & ex.Message
            Console.WriteLine(ErrMsg)
            Throw New Exception(ErrMsg)
        End Try

        Return lstColumnCfg
    End Function

End Class
End Namespace
