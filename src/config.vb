''' <summary>
''' The program's settings. frmMain sets them at start and frmConfig changes them.
''' </summary>
Module config
    ''' <summary>
    ''' True: Google searches go through the custom-search link. False: through the plain search.
    ''' </summary>
    Public UseBlackleInsteadOfGoogle As Boolean
End Module
