''' <summary>
''' Visual Studio version of the converted project; same order and values as
''' VisualStudioVersionEnum.
''' </summary>
Public Enum VisualStudioVersions As Integer
    VisualStudio2003 = 0
    VisualStudio2005 = 1
    VisualStudio2008 = 2
    VisualStudio2010 = 3
    VisualStudio2012 = 4
    VisualStudio2013 = 5
    VisualStudio2015 = 6
    VisualStudio2017 = 7
End Enum
