Imports System.Windows.Forms

Namespace eBook
''' <summary>
''' Reserved field names are the lstCamposReservados items, set in the designer.
''' </summary>
Public Class CLS_CamposReservadosxx
  Inherits System.Windows.Forms.UserControl


  ''' <summary>
  ''' Hidden as soon as it is built.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    'El Diseñador de Windows Forms requiere esta llamada.
    InitializeComponent()
    'Agregue cualquier inicialización después de la llamada a InitializeComponent()
    Visible = False
  End Sub

End Class
End Namespace
