' Converts one row of a license query into display-ready text fields for a report line. Codes are
' turned into Spanish labels, and "ND" is used when a column is blank. Every field is public and
' filled once in the constructor. dblAmount keeps the numeric sum beside its formatted text. The
' row must contain every named column, or Item throws out of the constructor.
Imports System.Data.DataRow

Public Class CLS_REPORT_ROW
    Public serial As String
    Public client As String
    Public createDate As String
    Public numStatus As String
    Public status As String
    Public numType As String
    Public numLibrary As String
    Public LicType As String
    Public expiryDate As String
    Public maxProjects As String
    Public maxUsers As String
    Public lastConnDate As String
    Public firstTime As String
    Public id As String
    Public amount As String = "0.00"
    Public dblAmount As Double = 0.00


    Public Sub New(ByVal row As DataRow)
        Me.id = row.Item("ID").ToString.Trim
        Me.serial = row.Item("SERIAL").ToString.Trim
        Me.client = row.Item("NOMBRE").ToString.Trim
        ' Keeps the first 10 characters only; for example, "Distribuciones Norte" becomes
        ' "Distribuci".
        If Me.client.Length > 10 Then
            Me.client = Client.Substring(0, 10)
        End If
        ' Unlike the expiry and verification dates, this format call has no blank check or Catch.
        Me.createDate = Format(row.Item("FHA_ALTA"), "dd-MM-yyyy")
        Me.numStatus = row.Item("ESTATUS").ToString.Trim
        If numStatus.Length = 0 Then
            Me.status = "ND"
        Else
            ' Only "0" means Normal; any other non-blank value, such as "2", shows Suspendida.
            If Me.numStatus = "0" Then
                Me.status = "Normal"
            Else
                Me.status = "Suspendida"
            End If
        End If
        Me.numType = row.Item("TYPE").ToString.Trim
        If Me.numType.length = 0 Then
            Me.LicType = "ND"
        Else
            ' Only "0" means Demo; any other non-blank value shows Definitiva.
            If Me.numType = "0" Then
                Me.LicType = "Demo"
            Else
                Me.LicType = "Definitiva"
            End If
        End If
        Me.numLibrary = row.Item("ES_BIBLIOTECA").ToString.Trim
        ' The suffix is appended to whatever label was chosen above, giving for example "Demo
        ' Bibl." or "ND Bibl.".
        If Me.numLibrary = "1" Then
            Me.LicType += " Bibl."
        End If
        Me.expiryDate = row.Item("FHA_CADUCIDAD").ToString.Trim
        ' A null column gives an empty string here and becomes "ND"; a value that cannot be
        ' formatted as a date also falls back to "ND".
        If Me.expiryDate.Length > 0 Then
            Try
                Me.expiryDate = Format(row.Item("FHA_CADUCIDAD"), "dd-MM-yyyy")
            Catch ex As Exception
                Me.expiryDate = "ND"
            End Try
        Else
            Me.expiryDate = "ND"
        End If
        Me.maxProjects = row.Item("MAX_PROYECTOS").ToString().Trim
        If Me.maxProjects.Length = 0 Then
            Me.maxProjects = "ND"
        End If
        Me.maxUsers = row.Item("MAX_USUARIOS").ToString.Trim()
        If Me.maxUsers.Length = 0 Then
            Me.maxUsers = "ND"
        End If
        Me.lastConnDate = row.Item("FHA_VERIFICACION").ToString.Trim()
        ' Blank or unformattable verification dates are shown as "Nunca" instead of "ND".
        If Me.lastConnDate.Length > 0 Then
            Try
                Me.lastConnDate = Format(row.Item("FHA_VERIFICACION"), "dd-MM-yyyy")
            Catch ex As Exception
                Me.lastConnDate = "Nunca"
            End Try
        Else
            Me.lastConnDate = "Nunca"
        End If
        Me.firstTime = row.Item("INICIAL").ToString.Trim()
        If Me.firstTime.length = 0 Then
            Me.firstTime = "ND"
        Else
            ' The label is inverted relative to the value: "1" shows "NO", and any other non-blank
            ' value shows "SI".
            If Me.firstTime = "1" Then
                Me.firstTime = "NO"
            Else
                Me.firstTime = "SI"
            End If
        End If
        Me.amount = row.Item("SUMA1").ToString.Trim
        ' The blank case yields "0.0" with one decimal, not the two-decimal initial "0.00".
        If Me.amount.Length = 0 Then
            Me.dblAmount = 0.0
            Me.amount = "0.0"
        Else
            ' CType parses with the current culture, and non-numeric text throws out of the
            ' constructor. For example, "1234567.5" gives dblAmount 1234567.5 and amount
            ' "1,234,567.50" under a culture that uses those separators.
            Me.dblAmount = CType(row.Item("SUMA1").ToString.Trim, Double)
            Me.amount = Format(Me.dblAmount, "###,###,##0.00")
        End If

    End Sub

End Class
