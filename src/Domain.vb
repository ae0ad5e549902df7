Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PatEducationDto
        ''' <summary>The sharing values of cmbSharedType; All (0) restricts nothing in a search.</summary>
        Public Enum ShareTypes
            ''' <summary>
            ''' Save and LoadDocuments pass these as integers through CInt, so the numbers are what
            ''' PatEducation.ShareType holds. LoadDocuments hides Private (1) documents from other
            ''' users when given a userCode.
            ''' </summary>
            All = 0
            [Private] = 1
            MyDepartment = 2
            MyHospital = 3
            EntireHospitals = 4
        End Enum

        ''' <summary>
        ''' The "" default makes PatEducationBLL.Save insert a new dto and then fill in the key it
        ''' was given.
        ''' </summary>
        Public Property SerialNo As String = ""
        Public Property DoCode As String
        Public Property UserCode As String
        Public Property Subject As String
        Public Property Description As String
        Public Property ShareType As ShareTypes
        Public Property Active As Boolean
    End Class

    Public Class FilesDto
        ''' <summary>The attachment types of cmbDocType; None (0) restricts nothing in a search.</summary>
        Public Enum FileTypes
            ''' <summary>
            ''' LoadDocuments joins this number with the FileTypes table to get the name it shows;
            ''' the tests read "Pdf" for 4 and "Videos" for 2.
            ''' </summary>
            None = 0
            Images = 1
            Videos = 2
            Audio = 3
            Pdf = 4
            Presentations = 5
            Documents = 6
            Flash = 7
        End Enum

        Public Property FileName As String
        Public Property FileType As FileTypes
        Public Property Link As String
        Public Property UserCode As String
        Public Property Description As String
    End Class

    Public Class HospitalSettingsDto
        Public Property FtpImagePath As String
        Public Property FtpUserName As String
        Public Property FtpPassword As String
    End Class

End Namespace
