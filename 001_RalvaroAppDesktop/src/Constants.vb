' Holds ordered candidate locations for the MySQL client and dump executables, built from the
' application directory and Program Files paths supplied by Setting, each list ending with a fixed
' absolute path.
Imports Ralvaro.Platform.Database

Public Class Constants
    ''' <summary>
    ''' Paths are joined by plain concatenation, so the Setting paths must end with a separator.
    ''' </summary>
    Public Shared Property MysqlPath As String() = {
    Setting.GetAppDirectoryPath & "database\mysql.exe",
    Setting.GetProgramFilesPath & "Ralvaro\database\mysql.exe",
    Setting.GetProgramFilesPath & "MySQL\MySQL Server 5.6\bin\mysql.exe",
    "C:\Program files\MySQL\MySQL Server 5.6\bin\mysql.exe"}

    Public Shared Property MysqlDumpPath As String() = {
    Setting.GetAppDirectoryPath & "database\mysqldump.exe",
    Setting.GetProgramFilesPath & "Ralvaro\database\mysqldump.exe",
    Setting.GetProgramFilesPath & "MySQL\MySQL Server 5.6\bin\mysqldump.exe",
    "C:\Program files\MySQL\MySQL Server 5.6\bin\mysqldump.exe"}
End Class
