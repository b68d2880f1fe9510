''' <summary>
''' Keeps one shared instance of every application form in module-level fields so any code can reach
''' them, then starts the program by running the main form's message loop on a single-threaded
''' apartment thread.
''' </summary>
Module modMain

    Public MainSc As frmMain = New frmMain
    Public MapSc As frmMap = New frmMap
    Public TagsSc As frmTags = New frmTags
    Public MetaEditorsSc As frmMetaEditors = New frmMetaEditors
    Public Mapviewersc As frmMapviewer = New frmMapviewer
    Public BlankSpaceInjectSc As frmBlankSpaceInject = New frmBlankSpaceInject
    Public HexUtilitiesSc As frmHexUtilities = New frmHexUtilities
    Public RebuildSc As frmRebuild = New frmRebuild
    Public MakeTALTANOPatchSc As frmMakeTALTANO = New frmMakeTALTANO
    Public ApplyTALTANOPatchSc As frmApplyTALTANO = New frmApplyTALTANO

    <STAThread()>
    Sub Main()

        ' Blocks until the main form closes, which ends Main and the program.
        Application.Run(MainSc)

    End Sub

End Module
