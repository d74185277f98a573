Namespace Globals

    ''' <summary>
    ''' The global objects shared by the program and its libraries. Each is created here, so the
    ''' program can use any of them from its first line.
    ''' </summary>
    Public Module modGlobals

        ''' <summary>
        ''' The values Windows gives for a drive's type.
        ''' </summary>
        Public Enum DriveTypes
            Unknown = 0
            NoRootDir = 1
            Removable = 2
            Fixed = 3
            Remote = 4
            CDRom = 5
            RamDisk = 6
        End Enum

        Public cLog As New LibLorbeto.clsLog
        Public cSettings As New LibLorbeto.clsSettings
        Public cSettingsW As New clsSettingsWin(cSettings)
        Public cFile As New LibLorbeto.SJFile.clsFile(cLog)
        Public cXML As New LibLorbeto.XMLClasses.clsXml
        Public cHtml As New LibLorbeto.XMLClasses.clsXml
        Public cMath As New LibLorbeto.clsMath
        Public cDateSubs As New LibLorbeto.clsDateSubs
        Public cText As New LibLorbeto.clsText
        Public cSpecialFolders As New LibLorbeto.clsSpecialFolders
        Public cDecrypt As New LibLorbeto.clsDecrypt
        Public cEncrypt As New LibLorbeto.clsEncrypt
        Public cDelay As New clsDelay
        Public cFileSel As New clsFileSel
        Public cGetDate As New clsGetDate
        Public cGetTime As New clsGetTime
        Public cHelp As New clsHelp
        Public cWWW As New clsWWW
        Public cReg As New clsReg
        Public cControls As New clsControls
        Public cUIFont As New clsUIFont
        Public cFormFont As New clsFormFont
        Public cSounds As New clsSounds

    End Module

End Namespace
