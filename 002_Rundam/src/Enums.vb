''' <summary>
''' 付箋の表示モード(付箋ファイルのType)
''' </summary>
Friend Enum PostitType
    POSTIT_TEXT = 0
    POSTIT_IMAGE = 1
    POSTIT_LAUNCHER = 2
End Enum

''' <summary>
''' 付箋の外枠(付箋ファイルのOutlineType)。ASSIGN_COLOR_1～3は連番
''' </summary>
Friend Enum OutlineSetting
    NOLINE = 0
    ASSIGN_COLOR_1 = 1
    ASSIGN_COLOR_2 = 2
    ASSIGN_COLOR_3 = 3
End Enum

''' <summary>
''' ランチャーの表示(付箋ファイルのLauncherView)
''' </summary>
Friend Enum LauncherView
    ICON = 0
    TILE = 1
End Enum
