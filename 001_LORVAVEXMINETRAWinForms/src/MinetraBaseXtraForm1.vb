''' <summary>
''' Plain XtraForm base of the general bar form (xCRC200010 in MinetraBaseXtraForms.MinetraGeneralBarXtraForm.vb),
''' which brings its own bar manager, status items and SetProgramMessage.
''' </summary>
Public Class MinetraBaseXtraForm1
    Inherits DevExpress.XtraEditors.XtraForm

End Class
