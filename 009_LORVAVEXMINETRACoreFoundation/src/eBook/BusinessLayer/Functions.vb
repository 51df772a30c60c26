' Module of shared helpers that forward table reads to the data layer's Functions and turn an
' amount into peso text. The reading functions return Nothing for a missing table name instead of
' querying. The getTableSchema function and the getTable overloads without a field list also catch
' errors, print them and return Nothing. The overloads that take a field list let exceptions reach
' the caller.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer
Public Module Functions

    Public Function getTableSchema(ByVal TableName As String) As DataTable
        Dim rtrn As DataTable = Nothing

        Try
            ' Null, empty or whitespace-only names skip the query and return Nothing.
            If TableName IsNot Nothing AndAlso TableName.Trim <> "" Then
                rtrn = DataLayer.Functions.getTableSchema(TableName)

            Else
            End If
        Catch ex As Exception
            ' The error is swallowed after logging, so callers must treat Nothing as meaning
            ' either a missing name or a failure.
            Console.WriteLine(String.Format("Error en la función Functions.getTableSchema({0}): {1}", ex.TargetSite.Name, ex.Message))
        End Try

        Return rtrn
    End Function

    Public Function getTable(ByVal TableName As String, ByVal FilterString As String) As DataTable
        Dim rtrn As DataTable = Nothing

        Try
            If TableName IsNot Nothing AndAlso TableName.Trim <> "" Then
                ' Passes Nothing for the field list and hands FilterString on unchanged.
                rtrn = DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, FilterString)

            Else
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en la función Functions.getTable: {0}", ex.Message))
        End Try

        Return rtrn
    End Function

    Public Function getTable(ByVal TableName As String, ByVal FilterString As String, ConnectionString As String) As DataTable
        Dim rtrn As DataTable = Nothing

        Try
            If TableName IsNot Nothing AndAlso TableName.Trim <> "" Then
                rtrn = DataLayer.Functions.GetSimpleQueryTable(Nothing, TableName, FilterString, ConnectionString)

            Else
            End If
        Catch ex As Exception
            Console.WriteLine(String.Format("Error en la función Functions.getTable: {0}", ex.Message))
        End Try

        Return rtrn
    End Function

    Public Function getTable(ByVal Fields() As String, ByVal TableName As String, ByVal FilterString As String, ByVal ConnectionString As String) As DataTable
        Dim rtrn As DataTable = Nothing

        ' IsNullOrEmpty lets a whitespace-only name through, unlike the Trim check in the
        ' overloads above, and there is no Try here.
        If Not String.IsNullOrEmpty(TableName) Then
            rtrn = DataLayer.Functions.GetSimpleQueryTable(Fields, TableName, FilterString, ConnectionString)

        Else
        End If

        Return rtrn
    End Function

    Public Function getTable(ByVal Fields() As String, ByVal TableName As String, ByVal FilterString As String) As DataTable
        Dim rtrn As DataTable = Nothing

        If Not String.IsNullOrEmpty(TableName) Then
            rtrn = DataLayer.Functions.GetSimpleQueryTable(Fields, TableName, FilterString)

        Else
        End If

        Return rtrn
    End Function

    Public Function NumeroALetra(ByVal Cantidad As Double) As String

        ' Cents are the fraction times 100, rounded by CInt. For 12.999 that gives 100, which
        ' carries into the whole part, producing 13 and 00/100.
        Dim parteEntera As Double = Math.Floor(Cantidad)
        Dim parteDecimal As Double = CInt((Cantidad - parteEntera) * 100)
        If parteDecimal >= 100 Then
            parteEntera += 1
            parteDecimal -= 100
        End If

        If (parteDecimal > 0) Then
            ' The 0# format pads cents to two digits, so 5.07 ends in 07/100 M.N.
            NumeroALetra = PROCNASA.BusinessLayer.CLS_Numeric.Num2Text(parteEntera) & " PESOS " & Format(parteDecimal, "0#") & "/100 M.N."
        Else
            NumeroALetra = PROCNASA.BusinessLayer.CLS_Numeric.Num2Text(parteEntera) & " PESOS 00/100 M.N."
        End If

        Return NumeroALetra
    End Function
End Module
End Namespace
