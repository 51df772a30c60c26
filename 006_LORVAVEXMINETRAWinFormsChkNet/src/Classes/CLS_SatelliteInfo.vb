' Holds a satellite's name, version and URL as three string properties, each reading and writing
' its own backing field.
Namespace Classes

    Public Class CLS_SatelliteInfo
        ''' <summary>
        ''' The backing fields stay Nothing until set, and the setters store any value unchanged,
        ''' with no validation or trimming.
        ''' </summary>
        Private _Satellite As String
        Private _Version As String
        Private _URL As String

        Public Property Satellite As String
            Get
                Return _Satellite
            End Get
            Set(value As String)
                _Satellite = value
            End Set
        End Property

        Public Property Version As String
            Get
                Return _Version
            End Get
            Set(value As String)
                _Version = value
            End Set
        End Property

        Public Property URL As String
            Get
                Return _URL
            End Get
            Set(value As String)
                _URL = value
            End Set
        End Property

    End Class
End Namespace
