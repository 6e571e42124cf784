' Stand-in for the commercial GdPicture10 SDK's document, imaging and licence classes and the
' enums the form names. It renders nothing: a PDF is checked by its header and its pages counted.
Imports System.Text.RegularExpressions

Public Enum GdPictureStatus
    OK = 0
    GenericError = 1
End Enum

Public Enum DisplayQuality
    DisplayQualityBicubic
End Enum

Public Enum ViewerDocumentAlignment
    DocumentAlignmentMiddleCenter
End Enum

Public Enum ViewerDocumentPosition
    DocumentPositionMiddleCenter
End Enum

Public Enum MouseButton
    MouseButtonLeft
End Enum

Public Enum ViewerMouseMode
    MouseModePan
    MouseModeAreaSelection
End Enum

Public Enum ViewerMouseWheelMode
    MouseWheelModeZoom
End Enum

Public Enum ViewerZoomMode
    ZoomModeFitToViewer
End Enum

Public Enum ForegroundMixMode
    ForegroundMixModeMASKPEN
End Enum

Public Class GdPicturePDF
    Friend PageCount As Integer

    Public Function LoadFromFile(FilePath As String, LoadInMemory As Boolean) As GdPictureStatus
        Dim content = IO.File.ReadAllText(FilePath, Text.Encoding.GetEncoding(28591))
        If Not content.StartsWith("%PDF-") Then Return GdPictureStatus.GenericError
        PageCount = Math.Max(1, Regex.Matches(content, "/Type\s*/Page(?!s)").Count)
        Return GdPictureStatus.OK
    End Function
End Class

Public Class GdPictureImaging
End Class

Public Class LicenseManager
    ' The stand-in holds no licence: no key is ever accepted.
    Public Function RegisterKEY(KEY As String) As Boolean
        Return False
    End Function
End Class
