Imports System.IO
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain

''' <summary>The data rules of PatEducationBLL against a throw-away database built from the site's SQL file.</summary>
Public Class PatEducationBLLTests
    Private ReadOnly objPatEducationBLL As New PatEducationBLL

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own temporary folder. The
    ''' AppDomain's DataDirectory is set to that folder before the first connection opens.
    ''' </summary>
    Public Sub New()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        AppDomain.CurrentDomain.SetData("DataDirectory", folder)
        ' The site's SQL file runs as a single command, every statement at once, to create the
        ' schema and the FileTypes names in the new database.
        Dim sql As String = File.ReadAllText(SiteClient.RepoPath("src", "App_Data", "PatientEducation.sql"))
        Dim settings = Configuration.ConfigurationManager.ConnectionStrings("PatientEducation")
        Using connection = Common.DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
            connection.ConnectionString = settings.ConnectionString
            connection.Open()
            Using command = connection.CreateCommand()
                command.CommandText = sql
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Private Function SaveDocument(ByVal subject As String, ByVal shareType As PatEducationDto.ShareTypes, Optional ByVal userCode As String = "U1", Optional ByVal doCode As String = "D1") As String
        ' Returns the SerialNo that Save filled in from last_insert_rowid().
        Return objPatEducationBLL.Save(New PatEducationDto With {.DoCode = doCode, .UserCode = userCode, .Subject = subject, .Description = "About " & subject, .ShareType = shareType, .Active = True}).SerialNo
    End Function

    <Fact>
    Public Sub SaveInsertsThenUpdatesTheSameDocument()
        Dim serialNo As String = SaveDocument("Diabetes", PatEducationDto.ShareTypes.Private)
        Assert.NotEqual("", serialNo)
        ' The update dto carries no DoCode or UserCode; Save's UPDATE leaves those columns as
        ' first saved.
        objPatEducationBLL.Save(New PatEducationDto With {.SerialNo = serialNo, .Subject = "Diabetes diet", .Description = "Meals", .ShareType = PatEducationDto.ShareTypes.MyHospital, .Active = False})
        Dim table As DataTable = objPatEducationBLL.LoadDocuments("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, "", "", 0)
        Assert.Equal(1, table.Rows.Count)
        Assert.Equal(serialNo, table.Rows(0)("Docslno").ToString)
        Assert.Equal("Diabetes diet", table.Rows(0)("Subject"))
        ' ShareType is stored as the enum's integer: 3 for MyHospital.
        Assert.Equal("3", table.Rows(0)("ShareType").ToString)
        ' Without attachments the LEFT JOIN still gives one row, with FileSlno NULL.
        Assert.True(IsDBNull(table.Rows(0)("FileSlno")))
    End Sub

    Private Function Subjects(ByVal table As DataTable) As String()
        ' Distinct collapses the several rows of a document with several attachments. The order
        ' follows ORDER BY Docslno, which is the order of saving.
        Return table.Rows.Cast(Of DataRow).Select(Function(row) row("Subject").ToString).Distinct().ToArray()
    End Function

    <Fact>
    Public Sub LoadDocumentsKeepsOnlyWhatEachFilterMatches()
        Dim diabetes As String = SaveDocument("Diabetes", PatEducationDto.ShareTypes.MyHospital)
        SaveDocument("Asthma", PatEducationDto.ShareTypes.MyDepartment)
        ' This document has the same word in its subject but DoCode D2, so only filters that
        ' ignore DoCode return it.
        SaveDocument("Diabetes in children", PatEducationDto.ShareTypes.MyHospital, doCode:="D2")
        objPatEducationBLL.SaveFile(New FilesDto With {.FileName = "diet_1.pdf", .FileType = FilesDto.FileTypes.Pdf}, diabetes)
        Dim Load = Function(doCode As String, shareType As PatEducationDto.ShareTypes, searchText As String, fileType As FilesDto.FileTypes, serialNo As String) _
            Subjects(objPatEducationBLL.LoadDocuments(doCode, shareType, searchText, fileType, serialNo, "", 0))
        ' D1 keeps both D1 documents, in saving order, and drops the D2 one.
        Assert.Equal({"Diabetes", "Asthma"}, Load("D1", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, ""))
        Assert.Equal({"Asthma"}, Load("", PatEducationDto.ShareTypes.MyDepartment, "", FilesDto.FileTypes.None, ""))
        ' "DIAB" matches both Diabetes subjects regardless of case and DoCode.
        Assert.Equal({"Diabetes", "Diabetes in children"}, Load("", PatEducationDto.ShareTypes.All, "DIAB", FilesDto.FileTypes.None, ""))
        ' The text is also searched in Description, here "About Asthma".
        Assert.Equal({"Asthma"}, Load("", PatEducationDto.ShareTypes.All, "about ast", FilesDto.FileTypes.None, ""))
        ' Only Diabetes has a Pdf attachment, and with Images no document qualifies.
        Assert.Equal({"Diabetes"}, Load("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.Pdf, ""))
        Assert.Empty(Load("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.Images, ""))
        Assert.Equal({"Diabetes"}, Load("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, diabetes))
    End Sub

    <Fact>
    Public Sub PrivateDocumentsAreListedOnlyToTheirUser()
        SaveDocument("Mine", PatEducationDto.ShareTypes.Private, "U1")
        SaveDocument("Theirs", PatEducationDto.ShareTypes.Private, "U2")
        SaveDocument("Shared", PatEducationDto.ShareTypes.EntireHospitals, "U2")
        ' With userCode U1, U2's Private document is hidden; an empty userCode shows all three.
        Assert.Equal({"Mine", "Shared"}, Subjects(objPatEducationBLL.LoadDocuments("D1", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, "", "U1", 0)))
        Assert.Equal({"Mine", "Theirs", "Shared"}, Subjects(objPatEducationBLL.LoadDocuments("D1", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, "", "", 0)))
    End Sub

    <Fact>
    Public Sub AttachmentsGiveOneRowEachUntilDeleted()
        Dim serialNo As String = SaveDocument("Flu", PatEducationDto.ShareTypes.Private)
        Dim fileSlno As String = objPatEducationBLL.SaveFile(New FilesDto With {.FileName = "flu_1.pdf", .FileType = FilesDto.FileTypes.Pdf, .UserCode = "U1"}, serialNo)
        ' An empty FileName marks the attachment as a link, which is reported as 'Embedded
        ' Source'.
        Dim linkSlno As String = objPatEducationBLL.SaveFile(New FilesDto With {.FileName = "", .Link = "https://example.org/flu", .FileType = FilesDto.FileTypes.Videos, .UserCode = "U1"}, serialNo)
        Dim rows = objPatEducationBLL.LoadDocuments("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, serialNo, "", 0).Rows
        ' Rows are ordered by FileSlno, so the file comes first. Its EmbedLink is NULL, which
        ' ToString turns into "".
        Assert.Equal({fileSlno, "flu_1.pdf", "", "Pdf", "File"}, {rows(0)("FileSlno").ToString, rows(0)("FileName"), rows(0)("EmbedLink").ToString, rows(0)("FileType"), rows(0)("DocType")})
        Assert.Equal({linkSlno, "", "https://example.org/flu", "Videos", "Embedded Source"}, {rows(1)("FileSlno").ToString, rows(1)("FileName"), rows(1)("EmbedLink"), rows(1)("FileType"), rows(1)("DocType")})

        ' After both deletions the document is still listed once, with FileSlno NULL from the LEFT
        ' JOIN.
        objPatEducationBLL.DeleteFile(serialNo, fileSlno)
        objPatEducationBLL.DeleteFile(serialNo, linkSlno)
        rows = objPatEducationBLL.LoadDocuments("", PatEducationDto.ShareTypes.All, "", FilesDto.FileTypes.None, serialNo, "", 0).Rows
        Assert.Equal(1, rows.Count)
        Assert.True(IsDBNull(rows(0)("FileSlno")))
    End Sub
End Class
