' Keeps a per-satellite inventory of DLL names and versions in an XML file in the application's
' startup folder. LoadXML reads the file into a list of SateliteInfo rows, and SaveXML rewrites
' the whole file from a list. AddFiles and SaveCurrentDLLs each load the list, drop every row of
' one satellite name, append fresh rows and save. As a result, the rows of other satellites
' survive each update.
Imports System.IO
Imports System.Xml.Serialization

Namespace Classes
    Public Class CLS_ProductsDLL

        Public Const filename As String = "DDLProducts.xml"

        ''' <summary>
        ''' Replaces one satellite's rows. For example, with rows A(2) and B(1), calling
        ''' AddFiles("A", three files) leaves B(1) plus three new A rows.
        ''' </summary>
        Public Shared Sub AddFiles(Satellite As String, Version As String, Archivos As ProductsService.CLS_ArchivoInfo())
            Try
                ' LoadXML returns Nothing when the file does not exist, so the copy below is
                ' guarded.
                Dim List = LoadXML()
                Dim NewList = New List(Of SateliteInfo)

                If List IsNot Nothing Then
                    For Each ItemOld In List
                        Dim Sat = New SateliteInfo
                        Sat.NameSatelite = ItemOld.NameSatelite
                        Sat.VersionSatelite = ItemOld.VersionSatelite
                        Sat.NameDll = ItemOld.NameDll
                        Sat.VersionDll = ItemOld.VersionDll
                        NewList.Add(Sat)
                    Next
                End If

                If NewList.Count > 0 Then
                    ' Removal matches on the satellite name only, so rows for the same satellite
                    ' under an older version are also dropped.
                    NewList.RemoveAll(Function(x As SateliteInfo) x.NameSatelite = Satellite)
                End If

                For Each item In Archivos
                    Dim Sat = New SateliteInfo With {
                        .NameSatelite = Satellite,
                        .VersionSatelite = Version,
                        .NameDll = item.Nombre,
                        .VersionDll = item.Version
                    }
                    NewList.Add(Sat)
                Next

                SaveXML(NewList)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Returns Nothing, not an empty list, when the file is absent. Failures are rethrown with
        ''' the method name prefixed to the message.
        ''' </summary>
        Public Shared Function LoadXML() As List(Of SateliteInfo)
            Try
                Dim Objeto As Object = Nothing

                ' Resolved against the startup folder, whatever the current working directory is.
                Dim Filexml = Path.Combine(Application.StartupPath, filename)

                If IO.File.Exists(Filexml) Then
                    Using sr As New StreamReader(Filexml)
                        ' The serializer type must match the one SaveXML uses, or Deserialize will
                        ' fail on the root element.
                        Dim Serializador = New XmlSerializer(GetType(List(Of SateliteInfo)))
                        Objeto = Serializador.Deserialize(sr)
                    End Using
                End If

                Return Objeto
            Catch ex As Exception
                Throw New Exception($"LoadXML:{ex.Message}")
            End Try
        End Function

        Public Shared Sub SaveXML(Satelite As List(Of SateliteInfo))
            Try

                ' A Nothing argument still writes a file holding an empty list.
                If Satelite Is Nothing Then
                    Satelite = New List(Of SateliteInfo)
                End If

                ' Serializes into memory first and then writes all bytes at once, replacing the
                ' file's previous contents.
                Using ms As New MemoryStream 'Guarda en memoria
                    Using sr As New StreamWriter(ms, System.Text.Encoding.UTF8)

                        Dim x As New XmlSerializer(Satelite.GetType)

                        x.Serialize(sr, Satelite)
                        Dim xml As String = System.Text.Encoding.UTF8.GetString(ms.ToArray)

                        Dim Filexml = Path.Combine(Application.StartupPath, filename)

                        System.IO.File.WriteAllBytes(Filexml, ms.ToArray) ' Create a physical file
                    End Using
                End Using
            Catch ex As Exception
                Throw New Exception($"SaveXML:{ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' Rebuilds the "Minetra" rows with one row per .dll file directly in the startup folder.
        ''' Both version fields take the executable's file version.
        ''' </summary>
        Public Shared Sub SaveCurrentDLLs()
            Try

                Dim ListDLL As List(Of SateliteInfo) = LoadXML()

                If ListDLL IsNot Nothing Then
                    ListDLL.RemoveAll(Function(x As SateliteInfo) x.NameSatelite = "Minetra")
                Else
                    ListDLL = New List(Of SateliteInfo)
                End If

                Dim dInfo = New DirectoryInfo(Application.StartupPath)
                Dim Files = dInfo.GetFiles("*.dll")

                ' Fallback used when the executable is not found next to the DLLs.
                Dim FileVersion As String = "1.0.0.0"
                Dim PathWinForms = $"{Application.StartupPath}\eBook.exe"
                If File.Exists(PathWinForms) Then
                    FileVersion = FileVersionInfo.GetVersionInfo(PathWinForms).FileVersion
                End If

                For Each FileItem In Files
                    Dim Sat = New SateliteInfo With {
                       .NameSatelite = "Minetra",
                       .VersionSatelite = FileVersion,
                       .NameDll = FileItem.Name,
                       .VersionDll = FileVersion
                   }
                    ListDLL.Add(Sat)
                Next

                SaveXML(ListDLL)
            Catch ex As Exception
                Throw New Exception($"SaveCurrentDLLs: {ex.Message}")
            End Try
        End Sub

        ''' <summary>
        ''' One row per satellite and DLL pair. Public read-write properties and the implicit
        ''' parameterless constructor let XmlSerializer round-trip it.
        ''' </summary>
        Public Class SateliteInfo
            Public Property NameSatelite As String
            Public Property VersionSatelite As String
            Public Property NameDll As String
            Public Property VersionDll As String
        End Class

    End Class

End Namespace
