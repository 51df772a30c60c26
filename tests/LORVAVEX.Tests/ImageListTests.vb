' The test gives eBOOK a fresh system database as CONFIG's book database and signs in an
' administrator as the global user. It then uses reflection to run eBOOK's menu option AAA inside
' an MDI host and takes the list window it opens. It clicks that list's private New button while a
' timer looks for the template screen. The timer reads the icon count of the template screen's
' field list and closes the screen. The constructor sets CONFIG and the user, and xUnit runs it
' before the test.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataAccess
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer.DataAccess.SQL
Imports Xunit

''' <summary>
''' A screen whose designer reads an ImageList's images from its .resx (blank placeholders) and names them.
''' </summary>
Public Class ImageListTests
    Inherits KeepsSettingsAndUser

    Private Const TestDatabase As String = "ImageListTests"

    Public Sub New()
        Dim config As New CLS_Config99("Lorvavex")
        config.Read()
        ResetDatabases(config, True, TestDatabase)
        ' DbSystem is switched before the book connection string is taken from
        ' SystemConnectionString.
        config.DbSystem = TestDatabase
        config.CONN_STRING_BOOK = config.SystemConnectionString
        [GLOBAL].CONFIG = config
        SQLDisconectedSchema.ExecuteNonQuery(MINETRA.CoreFoundation.CHK_NET.DataLayer.ModGlobal.eBookCreateDatabaseScript, config.SystemConnectionString, 999)
        [GLOBAL].gUsuario = New Classes.CLS_USUARIO With {.ID = 1, .Iniciales = "ADM", .Nombre = "Administrador", .Login = "admin", .Nivel = 1}
    End Sub

    ''' <summary>eBOOK's template list (code AAA), button New: the template screen opens with its field icons.</summary>
    <Fact>
    Public Sub NewTemplate_OpensTheTemplateScreenWithItsFieldIcons()
        Using Main As New Form With {.IsMdiContainer = True}
            Main.Show()
            Dim MenuOptions As Type = Type.GetType("LORVAVEX.MenuOptions, eBOOK", True)
            Dim Options As Object = Activator.CreateInstance(MenuOptions, "AAA")
            MenuOptions.GetProperty("ParentForm").SetValue(Options, Main)
            MenuOptions.GetMethod("PerformOption").Invoke(Options, Nothing)
            ' Pending messages are processed so the list window exists before Single, which throws
            ' if none or several children opened.
            Application.DoEvents()
            Dim List As Form = Main.MdiChildren.Single()
            ' The button is private, so it is read with NonPublic and Instance binding flags.
            Dim NewItem = CType(List.GetType.GetProperty("NewTemplateBarButtonItem", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(List), DevExpress.XtraBars.BarButtonItem)

            ' Stays -1 when the template screen never appears, so the final assertion fails.
            Dim Icons As Integer = -1
            Using Closer As New Timer With {.Interval = 300}
                ' Every 300 ms during the click, the tick records the icon count of the first open
                ' template screen and closes it.
                AddHandler Closer.Tick, Sub()
                                            Dim Template = Application.OpenForms.OfType(Of MINETRA.WinForms.eBook.Forms.xEBC100013).FirstOrDefault
                                            If Template IsNot Nothing Then
                                                Icons = CType(Find(Template, "lsvCampos"), ListView).SmallImageList.Images.Count
                                                Template.Close()
                                            End If
                                        End Sub
                Closer.Start()
                Dim Messages = MessagesOf(Sub() NewItem.PerformClick())
                ' No message may start with the click handler's name.
                Assert.DoesNotContain(Messages, Function(m) m.StartsWith("NewTemplateBarButtonItem_ItemClick"))
            End Using
            ' The field list's image list holds six icons.
            Assert.Equal(6, Icons)
        End Using
    End Sub

End Class
