' Declares the WinINet functions for walking and deleting entries in the Windows Internet cache.
' Enumeration opens a handle with FindFirstUrlCacheEntry, advances with FindNextUrlCacheEntry, and
' must end with FindCloseUrlCache.
Imports System.Runtime.InteropServices

Public Module WinAPI
    ''' <summary>
    ''' The caller supplies a buffer and its byte size; if the buffer is too small the call fails
    ''' and the size argument receives the bytes needed, so callers retry with a larger buffer.
    ''' </summary>
    <DllImport("wininet.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function FindFirstUrlCacheEntry(<MarshalAs(UnmanagedType.LPTStr)> ByVal lpszUrlSearchPattern As String, ByVal lpFirstCacheEntryInfo As IntPtr, ByRef lpdwFirstCacheEntryInfoBufferSize As Integer) As IntPtr
    End Function

    ''' <summary>
    ''' Advances the same handle with the same buffer-size protocol, returning False once no entries
    ''' remain.
    ''' </summary>
    <DllImport("wininet.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Public Function FindNextUrlCacheEntry(ByVal hEnumHandle As IntPtr, ByVal lpNextCacheEntryInfo As IntPtr, ByRef lpdwNextCacheEntryInfoBufferSize As Integer) As Boolean
    End Function

    <DllImport("wininet.dll")> _
    Public Function FindCloseUrlCache(ByVal hEnumHandle As IntPtr) As Boolean
    End Function

    ''' <summary>
    ''' Binds the Unicode entry point explicitly, matching the LPWStr marshaling of the URL.
    ''' </summary>
    <DllImport("wininet.dll", EntryPoint:="DeleteUrlCacheEntryW", CharSet:=CharSet.Auto, CallingConvention:=CallingConvention.StdCall, SetLastError:=True)> _
    Public Function DeleteUrlCacheEntry(<MarshalAs(UnmanagedType.LPWStr)> ByVal lpszUrlName As String) As Boolean
    End Function

End Module
