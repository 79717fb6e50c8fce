Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' Puts a metafile on the clipboard as an enhanced metafile, which Clipboard.SetImage cannot do,
''' through the Win32 clipboard API. Where user32 and gdi32 are absent, the clipboard is left as it
''' was and False is returned; no exception leaves this class.
''' </summary>
Public Class ClipboardMetafileHelper

    Private Const CF_ENHMETAFILE As Integer = 14

    <DllImport("user32.dll")> _
    Private Shared Function OpenClipboard(ByVal hWndNewOwner As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function EmptyClipboard() As Boolean
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function SetClipboardData(ByVal uFormat As Integer, ByVal hMem As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")> _
    Private Shared Function CloseClipboard() As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Private Shared Function CopyEnhMetaFile(ByVal hemfSrc As IntPtr, ByVal lpszFile As IntPtr) As IntPtr
    End Function

    <DllImport("gdi32.dll")> _
    Private Shared Function DeleteEnhMetaFile(ByVal hemf As IntPtr) As Boolean
    End Function

    Public Shared Function PutEnhMetafileOnClipboard(ByVal hWnd As IntPtr, ByVal mf As Metafile) As Boolean
        Dim Result As Boolean = False
        Try
            Dim hEMF As IntPtr = mf.GetHenhmetafile()
            If Not hEMF.Equals(IntPtr.Zero) Then
                ' The clipboard owns the copy once SetClipboardData takes it.
                Dim hEMFCopy As IntPtr = CopyEnhMetaFile(hEMF, IntPtr.Zero)
                If Not hEMFCopy.Equals(IntPtr.Zero) AndAlso OpenClipboard(hWnd) Then
                    If EmptyClipboard() Then
                        Result = SetClipboardData(CF_ENHMETAFILE, hEMFCopy).Equals(hEMFCopy)
                    End If
                    CloseClipboard()
                End If
                DeleteEnhMetaFile(hEMF)
            End If
        Catch NoClipboardApi As Exception
            Result = False
        End Try
        Return Result
    End Function

End Class
