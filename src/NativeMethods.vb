''' <summary>
''' The window and clipboard calls the program makes, done through Windows Forms: a control is
''' enabled through its Enabled property, and the clipboard is read through its data object.
''' Clipboard formats are the numbers of the standard formats (14 is an enhanced metafile).
''' </summary>
Friend Module NativeMethods

    Private m_clipboardData As IDataObject

    ''' <summary>
    ''' Enables or disables input to the control that owns the window handle. Returns True when it
    ''' was disabled before.
    ''' </summary>
    Public Function EnableWindow(ByVal hWnd As IntPtr, ByVal enable As Boolean) As Boolean
        Dim myControl As Control = Control.FromHandle(hWnd)
        If myControl Is Nothing Then Return False
        Dim wasDisabled As Boolean = Not myControl.Enabled
        myControl.Enabled = enable
        Return wasDisabled
    End Function

    ''' <summary>
    ''' Takes the clipboard's current data for the calls that follow, until CloseClipboard.
    ''' </summary>
    Public Function OpenClipboard(ByVal hWndNewOwner As IntPtr) As Boolean
        Try
            m_clipboardData = Clipboard.GetDataObject()
        Catch ex As Runtime.InteropServices.ExternalException
            m_clipboardData = Nothing
        End Try
        Return m_clipboardData IsNot Nothing
    End Function

    Public Function IsClipboardFormatAvailable(ByVal format As Integer) As Integer
        If m_clipboardData Is Nothing Then Return 0
        Return If(m_clipboardData.GetDataPresent(DataFormats.GetFormat(format).Name), 1, 0)
    End Function

    ''' <summary>
    ''' For an enhanced metafile, the metafile's handle; IntPtr.Zero for anything else or when the
    ''' data is missing.
    ''' </summary>
    Public Function GetClipboardData(ByVal format As Integer) As IntPtr
        If m_clipboardData Is Nothing Then Return IntPtr.Zero
        Dim myMetafile As Imaging.Metafile = TryCast(m_clipboardData.GetData(DataFormats.GetFormat(format).Name), Imaging.Metafile)
        If myMetafile Is Nothing Then Return IntPtr.Zero
        Return myMetafile.GetHenhmetafile()
    End Function

    Public Function CloseClipboard() As Boolean
        m_clipboardData = Nothing
        Return True
    End Function

End Module
