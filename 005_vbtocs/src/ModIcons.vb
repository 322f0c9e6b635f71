Option Explicit On    'Sets a module wide option.  This ensures variables are declared before use.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing

'This module contains the functions needed to find out the icon for a given file from its extension.
Public Module ModIcons
	'It returns the Icon for a given file path.
	'Constants used to specify the required icon size.
	Const SHGFI_ICON As Integer = &H100 '32x32 icon
	''' <summary>
	''' Combined with SHGFI_ICON, this selects the 16x16 small icon instead of the 32x32 one.
	''' </summary>
	Const SHGFI_SMALLICON As Integer = &H1 '16x16 icon
	Const SHGFI_LARGEICON As Integer = &H0 '32x32 icon
	''' <summary>
	''' With this flag the shell does not touch the file, so the path need not exist. This is what
	''' lets an invented name such as "a.txt" return that extension's icon.
	''' </summary>
	Const SHGFI_USEFILEATTRIBUTES As Short = &H10
	Const FILE_ATTRIBUTE_NORMAL As Short = &H80

	'A type that returns expected data from the Win 32 API call.
	Private Structure SHFILEINFO
		Dim hIcon As IntPtr
		Dim iIcon As Integer
		Dim dwAttributes As Integer
		''' <summary>
		''' These fixed lengths (260 and 80) must match the native structure, because
		''' Marshal.SizeOf(FileInf) is passed as cbFileInfo.
		''' </summary>
		<MarshalAs(UnmanagedType.ByValTStr, sizeConst:=260)> _
		Dim szDisplayName As String
		<MarshalAs(UnmanagedType.ByValTStr, sizeConst:=80)> _
		Dim szTypeName As String
	End Structure

	'The special declaration indicates that the function is
	'contained in the DLL and gives the required library name.
	Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
	Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    Function GetIcon(ByVal fileName As String) As Icon
        Try
            Dim hImg As IntPtr 'The handle to the system image list.
            Dim FileInf As SHFILEINFO 'Holds the required file info.

            'Initialise the file info structure.
            FileInf = New SHFILEINFO
            FileInf.szDisplayName = New String(CChar(vbNullChar), 260)
            FileInf.szTypeName = New String(CChar(vbNullChar), 80)

            'Call the function. Note that the last param is cbFileInfo, the size
            'of FileInf in bytes.  Note: Only the first 2 flags are used, because
            'we are supplying what the API call would normally obtain itself.
            hImg = SHGetFileInfo(fileName, 0, _
                                FileInf, Marshal.SizeOf(FileInf), _
                                SHGFI_ICON Or SHGFI_SMALLICON Or SHGFI_USEFILEATTRIBUTES)

            'Obtain the System Icon from the file's handle.  The API call actually
            'returns a copy, so we're responsable for destroying it.

            Dim TempIcon As System.Drawing.Icon = System.Drawing.Icon.FromHandle(FileInf.hIcon)
            Dim FileIcon As System.Drawing.Icon = CType(TempIcon.Clone(), System.Drawing.Icon)
            TempIcon.Dispose()
            DestroyIcon(FileInf.hIcon)

            Return FileIcon

        Catch Ex As Exception

            Return Nothing
        End Try
    End Function


    Function GetBitmapForExtension(ByVal [extension] As String) As Bitmap

        ' The extension is given without its dot. For example, "vb" builds "a.vb", while ".vb"
        ' would build "a..vb".
        Dim AssociatedIcon As Icon = GetIcon("a." & [extension])
        If AssociatedIcon Is Nothing Then Return Nothing

        Return AssociatedIcon.ToBitmap()


    End Function


End Module
