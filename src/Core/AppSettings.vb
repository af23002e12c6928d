Namespace Cylaza.Sysatro.CAS.Core

    Public Class AppSettings

        ' Appends the text, and the exception where one is given, to the log file: the file named by
        ' sFolder and sFileName, or else the one that the setting "LogFile" names (relative to the site).
        Public Sub SaveTextToFile(ByVal sText As String, ByVal ex As Exception, ByVal sFolder As String, ByVal sFileName As String)
            Dim sPath As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("LogFile"))
            If sFileName <> "" Then sPath = Path.Combine(HttpRuntime.AppDomainAppPath, sFolder, sFileName)
            Directory.CreateDirectory(Path.GetDirectoryName(sPath))
            Dim sEntry As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sText
            If ex IsNot Nothing Then sEntry &= Environment.NewLine & ex.ToString()
            File.AppendAllText(sPath, sEntry & Environment.NewLine)
        End Sub

    End Class

End Namespace
