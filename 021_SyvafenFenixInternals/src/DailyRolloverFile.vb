Option Explicit On
Option Strict On

''' <summary>
''' One file per day, named Name_yyyy-MM-dd.Extension in Folder. Rolling deletes older files of that
''' pattern.
''' </summary>
Public Class DailyRolloverFile

#Region "Constants"
    Private Const className As String = "DailyRollFile"
    Private Const mRollSuffixDateFormat As String = "yyyy-MM-dd"
    ''' <summary>
    ''' Must match mRollSuffixDateFormat in length and dash positions. Change both together.
    ''' </summary>
    Private Const mRollSuffixSearchPattern As String = "####-##-##" 'viz mRollSuffixDateFormat
    Private Const mBaseAndSuffixSeparator As String = "_"
    Private Const mRollingFilesCountDefault As Int32 = 14 'návrh, 14 dnů

#End Region
#Region "Members"
    Private mFolder As String = ""
    Private mName As String = ""
    Private mExtension As String = ""
    Private mRollingFilesCount As Int32 = mRollingFilesCountDefault

    Public Property Folder() As String
        Get
            Return mFolder
        End Get
        Set(ByVal value As String)
            mFolder = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            mName = value
        End Set
    End Property
    Public Property Extension() As String
        Get
            Return mExtension
        End Get
        Set(ByVal value As String)
            mExtension = value
        End Set
    End Property
    Public ReadOnly Property RollSuffixDateFormat() As String
        Get
            Return mRollSuffixDateFormat
        End Get
    End Property
    Public Property RollingFilesCount() As Int32
        Get
            Return mRollingFilesCount
        End Get
        Set(ByVal value As Int32)
            mRollingFilesCount = value
        End Set
    End Property

#End Region
#Region "Public Methods"
    ''' <summary>
    ''' A roll runs only while today's file does not exist yet. It deletes old files before the
    ''' caller creates today's file.
    ''' </summary>
    Public Function GetCurrentAndRollIfNeeded() As String
        If NeedsRoll() Then
            Roll()
        End If
        Return BuildCurrentName()
    End Function
    Public Function BuildCurrentName() As String
        ' Uses local time, so local midnight decides which file is current.
        Return BuildRollName(Date.Now)
    End Function
    ''' <summary>
    ''' For example, Folder C:\Logs, Name trace and Extension .log give C:\Logs\trace_ followed by
    ''' the day as yyyy-MM-dd and then .log.
    ''' </summary>
    Public Function BuildRollName(ByVal ofDay As Date) As String
        Dim suffix As String = buildFileName(ofDay)
        Return IO.Path.Combine(mFolder, suffix)
    End Function
    Private Function buildFileName(ByVal ofDay As Date) As String
        Dim result As String = buildBaseOfFileName(ofDay)
        Return joinBaseWithExtension(result)
    End Function

    Private Function buildBaseOfFileName(ByVal ofDay As Date) As String
        Return buildBaseOfFileNameUsingSuffix(ofDay.ToString(mRollSuffixDateFormat))
    End Function

    Private Function buildBaseOfFileNameUsingSuffix(ByVal suffix As String) As String
        Dim result As New Utilities.Text.TextBuilder
        result.AppendOptionalPartsDelimited(mName, mBaseAndSuffixSeparator, suffix)
        Return result.ToString
    End Function
    Private Function joinBaseWithExtension(ByVal base As String) As String
        Dim extensionNoDot As String = removeLeadingDot(mExtension)
        Dim result As New Utilities.Text.TextBuilder
        result.AppendOptionalPartsDelimited(base, ".", extensionNoDot)
        Return result.ToString
    End Function

    ''' <summary>
    ''' Only one leading dot is removed, so "log" and ".log" give the same name.
    ''' </summary>
    Private Function removeLeadingDot(ByVal Extension As String) As String
        Dim result As String = Extension
        If result.StartsWith(".") Then
            result = Mid(result, 2)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Decided by file existence alone. Deleting today's file triggers another roll on the same
    ''' day.
    ''' </summary>
    Public Function NeedsRoll() As Boolean
        Return Not IO.File.Exists(BuildCurrentName())
    End Function

    Public Function FindRolled() As FileCollection
        Dim result As New FileCollection

        result.AddFromFolder(mFolder)
        Return result.Filter(buildRollFileNamePattern)
    End Function
    Private Function buildRollFileNamePattern() As String

        Dim baseFileNamePattern As String = buildBaseOfFileNameUsingSuffix(mRollSuffixSearchPattern)
        Return joinBaseWithExtension(baseFileNamePattern)
    End Function
    Public Sub Roll()
        Dim filesToDelete As FileCollection = findToDelete()
        Dim logWriter As New ErrorLogWriter
        filesToDelete.QuietDelete(logWriter)
    End Sub
    Private Function findToDelete() As FileCollection
        Dim result As FileCollection = FindRolled()
        ' What remains after this call is the list Roll deletes.
        result.RemoveNewestTop(mRollingFilesCount)
        Return result
    End Function
#End Region

#Region ""
    Public Sub New()
        ' The folder is fixed at construction. Later changes of the current directory do not move
        ' it.
        mFolder = IO.Directory.GetCurrentDirectory
    End Sub
#End Region
End Class
