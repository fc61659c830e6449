''' <summary>
''' Settings shared by frmMain and frmSetting. frmMain_Load fills them from Settings.xml and
''' frmMain_FormClosing writes them back; frmSetting changes them only on OK.
''' </summary>
Module modCommon

    ' Sized to the indices frmMain_Load fills, since frmSetting's constructor loops to UBound.
    Public CanFormat(4) As System.Drawing.Imaging.ImageFormat
    Public CanFilePattern(4) As String
    Public CanStamp(2) As String

    Public DefaultFormat As System.Drawing.Imaging.ImageFormat

    Public OpacityFlag As Boolean
    Public TopMostFlag As Boolean
    Public ClipBoardFlag As Boolean
    Public LocationFlag As Boolean
    Public NotSaveFlag As Boolean
    Public OneShotEndFlag As Boolean
    Public SizeFlag As Boolean
    Public ShutterSound As Boolean

    Public SavePath As String
    Public SaveFileHeader As String
    Public AppPath As String

    Public SaveFilePattern As Integer
    Public SaveFileStamp As Integer
    Public QualityValue As Integer
    Public AppNo As Integer
    ' Used as it stands when Settings.xml has no TimerLimit, so it lies in nudTimerLimit's range (1 to 100).
    Public TimerLimit As Integer = 3

    Public SoundPath As String = My.Application.Info.DirectoryPath & "\Shutter.wav"

    ''' <summary>
    ''' Gives back the text without the characters a Windows file name cannot hold.
    ''' </summary>
    Public Function checkFileName(ByVal strName As String) As String

        For Each c As Char In "\/:*?""<>|"
            strName = strName.Replace(c, String.Empty)
        Next

        checkFileName = strName

    End Function

End Module
