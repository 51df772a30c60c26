Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.InternalBooks
Imports Xunit

''' <summary>
''' The suite's internal books (alerts, integrator, semaphore, processes, active users, subsets) are
''' in no creation script: CHK_NET's verification of a project creates each from its own class
''' (IInternalBook.GetTemplateFieldStruct), at the step "books internos" of VerifyProjectDatabases.
''' </summary>
Public Class InternalBooksTests
    Inherits KeepsSettingsAndUser

    ''' <summary>
    ''' A project made by the scripts alone (ImportLibrary) has no alerts book, which the main
    ''' window's alerts read; CHK_NET's verification then creates the internal books, and the
    ''' alerts are read without an error.
    ''' </summary>
    <Fact>
    Public Sub VerifyProjectDatabases_CreatesTheInternalBooksThatTheScriptsLack()
        Dim Shipped As New LORVAVEX.EVRERA.BusinessLayer.CLS_Config99("Lorvavex")
        Shipped.Read()
        Dim Project As New LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects.CLS_ProjectInfo With {
            .Id = 1, .ClientId = 1, .ConfigurationName = "IBooks", .ProjectKey = "IBooks", .Exe_Version = "5.2.0.7",
            .IdSerial = 1, .LicenseObjectId = "1", .LicenseSerial = "AAAA-BBBB-CCCC-DDDD",
            .EbookServer = Shipped.Server, .EbookUser = Shipped.Username, .EbookPassword = Shipped.Password, .EbookDatabase = "IBookseBook",
            .PasswordServer = Shipped.Server, .PasswordUser = Shipped.Username, .PasswordPassword = Shipped.Password, .PasswordDatabase = "IBooksPass",
            .WelraviaServer = Shipped.Server, .WelraviaUser = Shipped.Username, .WelraviaPassword = Shipped.Password, .WelraviaDatabase = "IBooksWelravia"}
        ResetDatabases(Shipped, False, Project.EbookDatabase, Project.PasswordDatabase, Project.WelraviaDatabase)
        Dim ProjectBAL As New LORVAVEX.MINETRA.Chk_Net.BusinessLayer.CLS_Project
        Assert.True(ProjectBAL.ImportLibrary(Project, False))
        Dim Books As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.CLS_MAESTRA With {
            .ConnectionString = New LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer.CLS_Project().GetConnectionStringsObject(Project).SystemConnectionString}
        Assert.Equal("", If(Books.GetHeaderTableName(CLS_AlertasConfigBAL.m_BookName), ""))

        Assert.True(ProjectBAL.VerifyProjectDatabases(Project))
        For Each BookName As String In {CLS_AlertasConfigBAL.m_BookName, CLS_IntegradorConfigBAL.m_BookName, CLS_SemaphoreConfigBAL.m_BookName,
                                        CLS_Button.m_BookName, CLS_ActiveUsersBAL.m_BookName, New CLS_SubSet().BookName}
            Assert.Equal(BookName, Books.GetHeaderTableName(BookName).Trim, ignoreCase:=True)
            ' Each is stored with its module name, as the book list shows it.
            Assert.Equal("InternalBook", New LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer.CLS_Book With {.ConnectionString = Books.ConnectionString}.GetBook(BookName).ModuleName)
        Next
        ' The default search keys are seeded key first, TRF for TRANSFERENCIA as the others.
        Assert.Equal("TRF", Convert.ToString(LORVAVEX.EVRERA.DataAccess.SqlHelper.ExecuteScalar(String.Format("select CveBusqueda from [{0}] where Descripcion = 'TRANSFERENCIA'",
            Books.GetHeaderTableName(CLS_ClaveBusquedaBAL.m_BookName).Trim), Books.ConnectionString)).Trim)
        ' With no alert yet, none is new (the list is Nothing, as coded).
        Assert.Null(New CLS_AlertasConfigBAL().VerifyNewAlerts())
    End Sub

End Class
