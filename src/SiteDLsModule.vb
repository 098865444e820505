Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Members of a Module are shared across the whole process, so every form reads and writes the same
''' settings and counters.
''' </summary>
Module SiteDLsModule

#Region "Globals"

    ' Constants
    Public Const stringconstGzExt As String = ".GZ"         ' Compressed log file extension
    ''' <summary>
    ''' Both extensions are uppercase while stringFileExtension may hold ".gz", so comparisons
    ''' against them must ignore case.
    ''' </summary>
    Public Const stringconstZipExt As String = ".ZIP"       ' Compressed log file extension
    Public Const stringconstNotepad As String = "notepad.exe"
    Public Const stringconstWordpad As String = "wordpad.exe"


    Public stringLocallySavedLogFile As String          ' Zero length string for no log file downloaded
    Public stringLocalPath As String                    ' Directory path for stringLocallySavedLogFile
    Public stringLogLine As String                      ' Set on searching for line
    Public stringFileExtension As String                ' e.g. ".gz" for zipped files
    Public stringLocalFileDir As String                 ' LocalHost where zipped downloaded files are located
    Public stringRemoteURLwhereLogsAre As String        ' Remote URL where ZIPped log files are located
    Public stringLogsURL As String                      ' Remote URI to where the search results are to go
    Public stringOutputFilePathNameExt As String        ' For complete name of text output file
    Public stringSelectedViewer As String               ' for running notepad or wordpad
    Public stringRemSiteUserName As String              ' UID
    Public stringRemSiteUserPwd As String               ' PWD

    Public stringToSearchFor As String                  ' Logs searched for, empty for all searched for 

    ' Counters
    Public int32SearchedLinesCounter As Int32 = 0            ' For counting total lines searched
    Public int32SearchedLinesCounterFound As Int32 = 0       ' For counting total lines satisfying match

    Public stringLicensee As String = ""                     ' Licensee
    Public stringSerial As String = ""                       ' Serial number, set if not empty
    Public stringKeySources As String = ""                   ' Source fo OTP &/or Key
    Public booleanPasswordHidden As Boolean = True           ' Sets remote password for display charachter
    Public booleanCaseSensitive As Boolean = False

    Public Const stringALRORIOProductName As String = "SiteDLs"
    Public booleanLicensed As Boolean = False               ' Is the copy of SitDLs licensed?
    Public booleanCSV As Boolean = False                    ' Output comma separated values for import into Excel?

    Public Const int32RegistrationKeyLength As Int32 = 16   ' Standardized registration key length
    Public Const int32OTPVolumeNameLength As Int32 = 8      ' Standardized volume name length

    Public Const int32TrialKeyLength As Int32 = 37

    Public Const stringBaseHex As String = "0123456789ABCDEF"   ' For Hexadecimal conversions

    Public Const stringBaseGB As String = "$HJKLMNPRT?VWXYZ"    ' For hex characters conversion 
    ''' <summary>
    ''' The two 16-character strings join into 32 characters: positions 0 to 15 are the hex digits,
    ''' 16 to 31 come from stringBaseGB.
    ''' </summary>
    Public Const stringBase32GB As String = stringBaseHex & stringBaseGB ' Base 32

    'Base System Constants

    Public stringSiteDLsWebPageURL As String = "HTTP://softwarevendor.example/html/sitedls.html"
    Public stringSiteDLsVersionInfoURL As String = "HTTP://softwarevendor.example/sitedlsversioninfo.txt"      ' Auto-version check
    Public stringSiteDLsSetupURL As String = "HTTP://softwarevendor.example/sitedlssetup.exe"                  ' Autoupgrade to get setup .EXE
    ''' <summary>
    ''' This is read once, when the module is first used, and holds the version of the running
    ''' assembly.
    ''' </summary>
    Public stringSiteDLsCurrentVersion As String = My.Application.Info.Version.ToString                 ' Find out version running

    ''' <summary>
    ''' This stays Nothing until assigned; the module never creates the list.
    ''' </summary>
    Public arrayOfURLstrings As ArrayList


#End Region ' Globals

    ''' <summary>
    ''' Returns the MD5 digest of input as 32 lowercase hex characters, two per byte of the 16-byte
    ''' hash. Bytes come from Encoding.Default, the machine's ANSI code page, so non-ASCII text can
    ''' hash differently between machines.
    ''' </summary>
    Function funcGetMd5Hash(input As String) As String

        Dim md5Hash As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()

        ' Convert the input string to a byte array and compute the hash.
        Dim data As Byte() = md5Hash.ComputeHash(Encoding.Default.GetBytes(input))

        ' Create a new Stringbuilder to collect the bytes
        ' and create a string.
        Dim sBuilder As New StringBuilder()

        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        Dim i As Int32
        Dim int32Last As Int32 = data.Length - 1
        For i = 0 To int32Last
            ' "x2" pads each byte to two lowercase digits, so byte 10 becomes "0a", unlike the
            ' uppercase stringBaseHex.
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string.
        Return sBuilder.ToString()

    End Function ' funcGetMd5Hash(input As String) As String


End Module
