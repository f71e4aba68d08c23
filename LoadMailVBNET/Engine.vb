''' <summary>
''' The calls of this program into the native mail engine Engine.dll, under the same entry names
''' as MailProcessor.MPWrap.
''' </summary>
Module Engine

    ''' <summary>
    ''' Folder properties in the native layout of MailProcessor.FolderProp.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
    Public Structure TFolderProp
        ''' <summary>
        ''' Each ByValTStr string is marshalled as a fixed inline ANSI buffer of 4016 bytes, so
        ''' these four fields fill 16064 bytes before Id, and their order and sizes must match the
        ''' native record.
        ''' </summary>
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4016)> Public Name As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4016)> Public Path As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4016)> Public FolderFile As String
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=4016)> Public Comment As String
        Public Id As Integer
        Public ParentId As Integer
        Public Index As Integer
        Public MailCount As Integer
        ''' <summary>
        ''' Long is 64-bit in VB.NET, so this field is eight bytes wide in the native record.
        ''' </summary>
        Public Size As Long
    End Structure

    ''' <summary>
    ''' The number after @ in each alias is the stdcall argument byte count in the exported name, so
    ''' changing a parameter's type also means changing the alias.
    ''' </summary>
    Public Declare Ansi Sub SetRegisterKey Lib "Engine.dll" Alias "SetRegisterKey@4" (ByVal Key As String)
    ''' <summary>
    ''' Native code writes into this StringBuilder's buffer without being told its length, so the
    ''' caller must give it enough capacity first.
    ''' </summary>
    Public Declare Ansi Function GetAllMailboxes Lib "Engine.dll" Alias "GetAllMailboxes@4" (ByVal List As System.Text.StringBuilder) As Integer
    Public Declare Ansi Function OpenMailboxEx Lib "Engine.dll" Alias "OpenMailboxEx@5" (ByVal FileName As String, ByVal AccessFlag As Byte) As Integer
    Public Declare Ansi Function CloseMailbox Lib "Engine.dll" Alias "CloseMailbox@4" (ByVal Handle As Integer) As Integer
    Public Declare Ansi Function GetFolderCount Lib "Engine.dll" Alias "GetFolderCount@4" (ByVal MailboxHandle As Integer) As Integer
    ''' <summary>
    ''' ByRef passes a pointer to a marshalled TFolderProp, which the native call fills and which is
    ''' copied back into Folder on return.
    ''' </summary>
    Public Declare Ansi Function GetFolderProp Lib "Engine.dll" Alias "GetFolderProp@12" (ByVal MailboxHandle As Integer, ByVal FolderIndex As Integer, ByRef Folder As TFolderProp) As Integer
    Public Declare Ansi Function CreateMailFromFile Lib "Engine.dll" Alias "CreateMailFromFile@12" (ByVal MailboxHandle As Integer, ByVal FolderIndex As Integer, ByVal FileName As String) As Integer

End Module
