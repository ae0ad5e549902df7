Imports System.Configuration
Imports System.Data.Common
Imports System.Web
Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Opens the database named by the "PatientEducation" connection string through its provider
    ''' (Mono.Data.Sqlite) and runs one statement with its values as parameters @p0, @p1, ...
    ''' </summary>
    Friend Class DataAccess

        ''' <summary>
        ''' Each call opens a new connection from the provider factory named by the
        ''' "PatientEducation" connection string and hands it back open inside the command. Query
        ''' and Scalar take it over and close it through their Using blocks.
        ''' </summary>
        Private Shared Function CreateCommand(ByVal sql As String, ByVal values() As Object) As DbCommand
            Dim settings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("PatientEducation")
            Dim factory As DbProviderFactory = DbProviderFactories.GetFactory(settings.ProviderName)
            Dim connection As DbConnection = factory.CreateConnection()
            connection.ConnectionString = settings.ConnectionString
            connection.Open()
            Dim command As DbCommand = connection.CreateCommand()
            command.CommandText = sql
            ' When there are no values, as in GetHospitalSettings, the loop runs from 0 to -1 and
            ' adds no parameter. Value i becomes @p{i}, so values must come in placeholder order.
            ' A placeholder may appear several times in the SQL, as @p0 does in LoadDocuments.
            For i As Integer = 0 To values.Length - 1
                Dim parameter As DbParameter = command.CreateParameter()
                parameter.ParameterName = "@p" & i
                ' A Nothing value becomes DBNull.Value, so it is sent as SQL NULL. LoadDocuments
                ' turns its Nothing strings into "" first, because its SQL tests for the empty
                ' string, not for NULL.
                parameter.Value = If(values(i), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            Return command
        End Function

        Public Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            ' Naming the connection in the Using closes it along with the command when the method
            ' leaves, whether it returns or throws.
            Using command As DbCommand = CreateCommand(sql, values), connection As DbConnection = command.Connection
                ' The rows of a join need not keep the key and null rules of their tables.
                Dim table As New DataTable
                Dim tables As New DataSet With {.EnforceConstraints = False}
                tables.Tables.Add(table)
                ' Load reads every row before the Using block ends, so the returned table stays
                ' usable after the connection is closed.
                table.Load(command.ExecuteReader())
                Return table
            End Using
        End Function

        ''' <summary>
        ''' Returns the first column of the first row that the statement produces. Save and SaveFile
        ''' use it to read last_insert_rowid() after their INSERT. The UPDATE and DELETE callers
        ''' ignore the result.
        ''' </summary>
        Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Using command As DbCommand = CreateCommand(sql, values), connection As DbConnection = command.Connection
                Return command.ExecuteScalar()
            End Using
        End Function

    End Class

    Public Class SettingsBLL

        Public Function GetHospitalSettings() As HospitalSettingsDto
            ' If HospitalSettings has no row, Rows(0) throws rather than returning an empty
            ' settings object.
            Dim row As DataRow = DataAccess.Query("SELECT FtpImagePath, FtpUserName, FtpPassword FROM HospitalSettings LIMIT 1").Rows(0)
            Return New HospitalSettingsDto With {.FtpImagePath = row("FtpImagePath"), .FtpUserName = row("FtpUserName"), .FtpPassword = row("FtpPassword")}
        End Function

    End Class

    Public Class AppsettingsBLL

        ''' <summary>httpRuntime maxRequestLength of Web.config, in Kb.</summary>
        Public Function GetMaxRequestLength() As String
            Dim section As System.Web.Configuration.HttpRuntimeSection = ConfigurationManager.GetSection("system.web/httpRuntime")
            Return section.MaxRequestLength.ToString()
        End Function

        ''' <summary>The comma-separated extensions that may be attached (appSettings DocumentFileTypes).</summary>
        Public Function GetDocumentFileTypes() As String
            ' A missing DocumentFileTypes key yields "" rather than Nothing.
            Return If(ConfigurationManager.AppSettings("DocumentFileTypes"), "")
        End Function

    End Class

    Public Class GenFunction

        ''' <summary>Sends a request whose session holds no user to the sign-in page, which brings it back.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            ' Convert.ToString turns a missing session key (Nothing) into "", so an absent user
            ' code and an empty one both count as signed out.
            If Convert.ToString(context.Session("UserCode")) = "" Then
                ' Redirect with False ends neither the response nor the calling code, and
                ' CompleteRequest only skips the later pipeline events. Callers must check
                ' IsRequestBeingRedirected and return themselves. RawUrl keeps the query string,
                ' so a visitor of PatientEducation.aspx?DoCode=D7 comes back to that same URL.
                context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), False)
                context.ApplicationInstance.CompleteRequest()
            End If
        End Sub

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
            Dim logFile As String = System.Web.Hosting.HostingEnvironment.MapPath("~/App_Data/PatientEducation.log")
            ' Each call appends a timestamped line, then the exception's ToString text, or an
            ' empty line for Nothing. AppendAllText creates the file on first use.
            IO.File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & detail1 & " " & detail2 & vbCrLf & Convert.ToString(ex) & vbCrLf)
        End Sub

    End Class

    Public Class PatEducationBLL

        ''' <summary>Inserts a document whose SerialNo is empty, giving it its new SerialNo; else updates it.</summary>
        Public Function Save(ByVal dto As PatEducationDto) As PatEducationDto
            ' SerialNo defaults to "", so a new dto takes the insert branch; Nothing also counts
            ' as new.
            If String.IsNullOrEmpty(dto.SerialNo) Then
                ' The values fill @p0 to @p5 in column order, with ShareType as its integer.
                ' last_insert_rowid() returns the new row's key, which becomes SerialNo as a
                ' string.
                dto.SerialNo = DataAccess.Scalar("INSERT INTO PatEducation (DoCode, UserCode, Subject, Description, ShareType, Active) VALUES (@p0, @p1, @p2, @p3, @p4, @p5); SELECT last_insert_rowid();",
                                                 dto.DoCode, dto.UserCode, dto.Subject, dto.Description, CInt(dto.ShareType), dto.Active).ToString()
            Else
                ' Only Subject, Description, ShareType and Active change, so the dto may leave
                ' DoCode and UserCode empty. A SerialNo that matches no row updates nothing and
                ' raises no error.
                DataAccess.Scalar("UPDATE PatEducation SET Subject = @p1, Description = @p2, ShareType = @p3, Active = @p4 WHERE Docslno = @p0",
                                  dto.SerialNo, dto.Subject, dto.Description, CInt(dto.ShareType), dto.Active)
            End If
            Return dto
        End Function

        ''' <summary>Inserts an attachment of the document and returns its serial number.</summary>
        Public Function SaveFile(ByVal dto As FilesDto, ByVal docSerialNo As String) As String
            ' A FileName of Nothing is stored as "", which LoadDocuments reports as 'Embedded
            ' Source'. Any non-empty FileName is reported as 'File'.
            Return DataAccess.Scalar("INSERT INTO PatEducationFiles (Docslno, FileName, FileType, EmbedLink, UserCode, Description) VALUES (@p0, @p1, @p2, @p3, @p4, @p5); SELECT last_insert_rowid();",
                                     docSerialNo, If(dto.FileName, ""), CInt(dto.FileType), dto.Link, dto.UserCode, dto.Description).ToString()
        End Function

        Public Sub DeleteFile(ByVal docSerialNo As String, ByVal fileSlno As String)
            ' Both keys must match, so a FileSlno from another document deletes nothing, and a
            ' missing row is not an error.
            DataAccess.Scalar("DELETE FROM PatEducationFiles WHERE Docslno = @p0 AND FileSlno = @p1", docSerialNo, fileSlno)
        End Sub

        ''' <summary>
        ''' One row per document and attachment (FileSlno null for a document without any). Empty
        ''' strings, All and None restrict nothing; a userCode hides the Private documents of other
        ''' users; maxRows 0 returns every row.
        ''' </summary>
        Public Function LoadDocuments(ByVal doCode As String, ByVal shareType As PatEducationDto.ShareTypes, ByVal searchText As String, ByVal fileType As FilesDto.FileTypes,
                                      ByVal serialNo As String, ByVal userCode As String, ByVal maxRows As Integer) As DataTable
            ' Each test has the form (@pN = "" or 0 OR condition), so an empty string or a zero
            ' switches it off. @p2 is a case-insensitive substring test: "EASLES" becomes
            ' "easles", which is found in "measles vaccine". The file-type test uses EXISTS, so a
            ' matching document keeps all its attachment rows, not only those of that type. LIMIT
            ' -1 means no limit in SQLite, which a maxRows of 0 selects.
            Return DataAccess.Query("SELECT d.Docslno, d.Subject, d.Description, d.ShareType, f.FileSlno, f.FileName, f.EmbedLink, t.Name AS FileType," &
                                    " CASE WHEN f.FileSlno IS NULL THEN NULL WHEN f.FileName <> '' THEN 'File' ELSE 'Embedded Source' END AS DocType" &
                                    " FROM PatEducation d LEFT JOIN PatEducationFiles f ON f.Docslno = d.Docslno LEFT JOIN FileTypes t ON t.FileType = f.FileType" &
                                    " WHERE (@p0 = '' OR d.DoCode = @p0) AND (@p1 = 0 OR d.ShareType = @p1)" &
                                    " AND (@p2 = '' OR instr(lower(d.Subject), lower(@p2)) > 0 OR instr(lower(d.Description), lower(@p2)) > 0)" &
                                    " AND (@p3 = 0 OR EXISTS (SELECT 1 FROM PatEducationFiles x WHERE x.Docslno = d.Docslno AND x.FileType = @p3))" &
                                    " AND (@p4 = '' OR d.Docslno = @p4) AND (@p5 = '' OR d.ShareType <> 1 OR d.UserCode = @p5)" &
                                    " ORDER BY d.Docslno, f.FileSlno LIMIT CASE WHEN @p6 > 0 THEN @p6 ELSE -1 END",
                                    If(doCode, ""), CInt(shareType), If(searchText, ""), CInt(fileType), If(serialNo, ""), If(userCode, ""), maxRows)
        End Function

    End Class

End Namespace
