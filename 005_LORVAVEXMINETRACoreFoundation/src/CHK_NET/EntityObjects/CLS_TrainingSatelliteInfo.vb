' Holds one training satellite entry as auto-properties. Unlike the other satellite classes,
' CreationDate here is a String.
Namespace Chk_Net.EntityObjects
    Public Class CLS_TrainingSatelliteInfo
        Public Property ProgramCode() As String

        Public Property Description() As String
        Public Property CreationDate() As String
        Public Property TrainingProject() As Integer
        Public Property TrainingProjectVersion() As String
        Public Property UrlTrainingVideo() As String

    End Class

End Namespace
