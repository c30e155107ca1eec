''' <summary>
''' Module members are shared: one copy for the whole application, with no locking.
''' </summary>
Module MyGlobalVariables

    Friend DocumentVersion As Integer = 5
    Friend NewLeft As Integer = 25
    Friend NewTop As Integer = 25
    Friend NewWidth As Integer = 700
    Friend NewHeight As Integer = 600
    Friend NewWindowState As Integer = 0

    Friend OpenWithFilePath As String

    Friend CurrentDocumentNumber As Integer = 1
    ''' <summary>
    ''' No initializer, so this stays zero until assigned; dividing a Decimal by it then throws.
    ''' </summary>
    Friend CurrentDpi As Decimal
    Friend CurrentInterfaceScaleFactor As Decimal = 1 '// A quant which is used to convert from Universal Units to current pane DPI scale units (the user sees on screen)
    ''' <summary>
    ''' Starts at 1 like its partner above, so the two stay inverse before any scaling is set.
    ''' </summary>
    Friend CurrentInterfaceCounterScaleFactor As Decimal = 1 '// A quant which is used to convert from current pane DPI scale units to Universal Units
    Friend CurrentDrawingScaleFactor As Decimal = 1 '// A quant which is used to convert from Universal Units to current drawing scale units (same as screen DPI scale units, unless printing, then it is printer DPI)
    Friend CurrentDrawingPersistedScaleFactor As Decimal = 1 '// A quant which is used to convert current drawing scale units to Universal Units, always using Priner DPI = Target Image DPI Resolution
    Friend CurrentDrawingCounterScaleFactor As Decimal = 1 '// A quant which is used to convert from current drawing units to Universal Units
    Friend IsPrinting As Boolean
    Friend CurrentInterfaceScale As Integer = 100
    Friend ApplyDefaultImageResolutionToSaved As Boolean
    Friend DefaultImageResolution As String = String.Empty
    Friend CurrentTestItemsReferencesWidth As Integer = -1
    Friend IsRightToLeft As Boolean
    Friend DoLogging As Boolean
    ''' <summary>
    ''' Edition flags are independent and all start False; nothing here stops several being set.
    ''' </summary>
    Friend Evaluation As Boolean
    Friend MultipleChoice As Boolean
    Friend Starter As Boolean
    Friend Basic As Boolean
    Friend Professional As Boolean

    Friend AlternateTextProcessing As Integer
    Friend ItemSpacing As Integer

End Module
