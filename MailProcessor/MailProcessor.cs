using System;
using System.Runtime.InteropServices;
using System.Text;

namespace MailProcessor
{
    /// <summary>
    /// This class displayd defined errors codes and error messages
    /// </summary>
    public static class MPErrors
    {
        /// <summary>
        /// Codes 0 to 20 are status results from calls. OMS_NOERROR (0x0F00) sits well above them,
        /// so a returned handle can be told apart from an error by comparison.
        /// </summary>
        public const int
            OMS_OK = 0,                            // OK
            OMS_UNDEFINEDSTORAGEFILE = 1,          // Undefined storage file
            OMS_FILENOTEXISTS = 2,                 // File not exists
            OMS_MAPINOTINITIALIZE = 3,             // MAPI not initialized
            OMS_MAPINOTOPENSTORAGE = 4,            // MAPI not open storage
            OMS_NOT = 5,                           // Cannot close Mailbox handle or cannot disconnect interface
            OMS_NOFOLDERS = 6,                     // No folders
            OMS_NOCURRENTSESSIONCLOSED = 7,        // Current session not closed
            OMS_BADSTORAGEHANDLE = 8,              // Bad storage handle
            OMS_FOLDERNOTFOUND = 9,                // Folder not found
            OMS_BADMESSAGE = 10,                   // Bad message
            OMS_NOPROFILEOPEN = 11,                // No profile open
            OMS_CANSAVEMESSAGETOFILE = 12,         // Can not save message to file
            OMS_NOATTACH = 13,                     // No attach
            OMS_INVALIDSTORAGEVERSION = 14,        // Invalid storage version
            OMS_MEMORYALLOCATIONERROR = 15,        // Memory allocation error
            OMS_MAILBOXSDKNOTREGISTER = 16,        // Mailbox is not registred
            OMS_WRITEACCESSDENIDE = 17,            // Write access denided
            OMS_MAPI_W_PARTIAL_COMPLETION = 18,    // MAPI W Partial completion
            OMS_MAPI_IMAP_MESSAGE = 19,            // MAPI IMAP messag
            OMS_ACCOUNTEXPORTINGPROBLEM = 20,      // Account exporting problem
            OMS_NOERROR = 0x0F00;                  // No error

        /// <summary>
        /// This static overload takes an int, so it does not replace object.ToString. Codes with no
        /// case, such as negative counts, give "Unknown error".
        /// </summary>
        public static String ToString(int code)
        {
            // The case constants must be distinct or this will not compile, so a new code needs a
            // value of its own.
            switch (code)
            {
                case MPErrors.OMS_OK: return "OK";
                case MPErrors.OMS_UNDEFINEDSTORAGEFILE: return "Undefined storage file";
                case MPErrors.OMS_FILENOTEXISTS: return "File not exists";
                case MPErrors.OMS_MAPINOTINITIALIZE: return "MAPI not initialized";
                case MPErrors.OMS_MAPINOTOPENSTORAGE: return "MAPI not open storage";
                case MPErrors.OMS_NOT: return "Cannot close Mailbox handle or cannot disconnect interface (OMS_NOT)";
                case MPErrors.OMS_NOFOLDERS: return "No folders";
                case MPErrors.OMS_NOCURRENTSESSIONCLOSED: return "Current session not closed";
                case MPErrors.OMS_BADSTORAGEHANDLE: return "Bad storage handle";
                case MPErrors.OMS_FOLDERNOTFOUND: return "Folder not found";
                case MPErrors.OMS_BADMESSAGE: return "Bad message";
                case MPErrors.OMS_NOPROFILEOPEN: return "No profile open";
                case MPErrors.OMS_CANSAVEMESSAGETOFILE: return "Can not save message to file";
                case MPErrors.OMS_NOATTACH: return "No attach";
                case MPErrors.OMS_INVALIDSTORAGEVERSION: return "Invalid storage version";
                // The order of cases does not matter; the placement of OMS_NOERROR here has no
                // effect.
                case MPErrors.OMS_NOERROR: return "No error";
                case MPErrors.OMS_MEMORYALLOCATIONERROR: return "Memory allocation error";
                case MPErrors.OMS_MAILBOXSDKNOTREGISTER: return "Mailbox is not registred";
                case MPErrors.OMS_WRITEACCESSDENIDE: return "Write access denided";
                case MPErrors.OMS_MAPI_W_PARTIAL_COMPLETION: return "MAPI W Partial completion";
                case MPErrors.OMS_MAPI_IMAP_MESSAGE: return "MAPI IMAP messag";
                case MPErrors.OMS_ACCOUNTEXPORTINGPROBLEM: return "Account exporting problem";
                default: return "Unknown error";
            }
        }
    }

    /// <summary>
    /// These lengths set both StringBuilder capacities and the ByValTStr SizeConst values in the
    /// structs. Changing them changes struct layout and size, which must match what the native side
    /// writes.
    /// </summary>
    public class MPConst
    {
        /// <summary>
        /// This constant defined information exchange string buffer length.
        /// </summary>
        public const int MSTRING_LENGTH = 4016;      // Long string length

        /// <summary>
        /// This constant defines internal string length (used for internal data exchange).
        /// </summary>
        public const int MSMALLSTRING_LENGTH = 256;   // Short string length
    }

    /// <summary>
    /// This structure contains attached files properties.
    /// Fields description:
    /// 
    /// FileName - Name of attached file;
    /// Number   - Number of attached file in mail message (sequence number in attached included message enumeration);
    /// Size     - Size of attached file (in bytes).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
    public struct AttachProp
    {
        /// <summary>
        /// Name of attached file;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string FileName;

        /// <summary>
        /// Number of attached file in mail message (sequence number in attached included message enumeration);
        /// </summary>
        public Int32 Number;

        /// <summary>
        /// Size of attached file (in bytes).
        /// </summary>
        public Int64 Size;
    }

    /// <summary>
    /// This structure contains folder properties.
    /// Fields description:
    /// 
    /// Name      - Name of folder;
    /// Path      - Path to folder; Example: C:\folder1;
    /// FolderFile - filename with path; Example: c:\folder1\folder2\folder2.MLF;
    /// Comment   - not used;
    /// Id        - Folder identificatin number (not used by MP SDK);
    /// ParentId  - Parent folder id (not used by MP SDK);
    /// Index     - Folder index number, see GetFolderProp for details;
    /// MailCount - Count of mails in this folder;
    /// Size      - Size of folder (in bytes).
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
    public struct FolderProp
    {
        /// <summary>
        /// Name of folder;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string Name;

        /// <summary>
        /// Path to folder; Example: C:\folder1;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string Path;

        /// <summary>
        /// filename with path; Example: c:\folder1\folder2\folder2.MLF;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string FolderFile;

        /// <summary>
        /// not used;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string Comment;

        /// <summary>
        /// Folder identificatin number (not used by MP SDK);
        /// </summary>
        public Int32 Id;

        /// <summary>
        /// Parent folder id (not used by MP SDK);
        /// </summary>
        public Int32 ParentId;

        /// <summary>
        /// Folder index number, see GetFolderProp for details;
        /// </summary>
        public Int32 Index;

        /// <summary>
        /// Count of mails in this folder;
        /// </summary>
        public Int32 MailCount;

        /// <summary>
        /// Size of folder (in bytes).
        /// </summary>
        public Int64 Size;
    }

    /// <summary>
    /// This structure displayed possible mail message flags
    /// </summary>
    public static class MPMessageFlag
    {
        /// <summary>
        /// The flags are single bits meant to be OR-ed together and tested with &amp;. For example,
        /// 1 | 8 = 9 marks a message that has an attachment and is unread.
        /// </summary>
        public const int
            MF_ATTACH = 1,     // Message have attach
            MF_RESERVED = 2,   // Not used
            MF_DELETED = 4,    // Message is readed
            MF_UNREAD = 8,     // Message is not readed
            MF_SUBMITTED = 16, // Message is sent
            MF_UNSENT = 32,    // Message is not sent
            MF_RECEIVED = 64,  // Message is recieved
            MF_NEWSMF = 128,   // Message is SMTP message
            MF_NOSECUI = 256,  // Not secured MAPI message
            MF_VOICEMAIL = 512,  // MAPI message is Voice Mail
            MF_REPLIED = 1024,   // MAPI message is replayed
            MF_FORWARDED = 2048, // MAPI message is forwards
            MF_RCPTSENT = 4096,  // MAPI message is report about sended
            MF_FLAGGED = 8192;   // MAPI message is flagged
    }

    /// <summary>
    /// This structure displayed posible coded mail message attributes. It can be decodes with 
    /// Windows message maps API functions.
    /// 
    /// Fields description:
    /// 
    /// MessageID   - Message identification code
    /// Header      - Internet header. This string contains internal Mail Processor header information about message.
    ///               This header information MP SDK use for access to message and it attaches with file layot.
    ///               This made for optimization and increasing execution speed.
    /// SenderName  - Sender name. Can be used for display in grid;
    /// Recipients  - Recipients names, addresses and is it CC included or excluded. Can be used for display in grid;
    /// Subject     - Mail message subject;
    /// Flags       - Mail message coded flags, 
    ///               see MailProcessor.MPMessageFlag for definitions;
    /// FlagsStr    - Mail message flags string, contains string image (in readeble format) information about message flags;
    /// CreateDate  - Internal creating date and time in file time format;
    /// RecvDate    - Internal recieving date and time in file time format;
    /// Size        - Coded message size in bytes;
    /// Priority    - Message priority, may be from 1 (highest) to 5 (lowest) - see SMTP protocol RFC for details.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet = System.Runtime.InteropServices.CharSet.Ansi)]
    public struct MailProp
    {
        /// <summary>
        /// Message identification code
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSMALLSTRING_LENGTH)]
        public string MessageID;

        /// <summary>
        /// Internet header. This string contains internal Mail Processor header information about message. 
        /// This header information MP SDK use for access to message and it attaches with file layot. This made for optimisation and increasing execution speed. 
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string Header;

        /// <summary>
        /// Sender name. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string SenderName;

        /// <summary>
        /// Sender address. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string SenderAddr;

        /// <summary>
        /// Recipients names. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string RecipientNames;

        /// <summary>
        /// Recipients addresses. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string RecipientAddresses;

        /// <summary>
        /// Carbon copy list. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string CC;

        /// <summary>
        /// Recipients CC names. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string CCNames;

        /// <summary>
        /// Recipients CC addresses. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string CCAddresses;

        /// <summary>
        /// Hidden carbon copy list. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string BCC;

        /// <summary>
        /// Recipients BCC names. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string BCCNames;

        /// <summary>
        /// Recipients BCC addresses. Can be used for display in grid;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string BCCAddresses;

        /// <summary>
        /// Mail message subject;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSTRING_LENGTH)]
        public string Subject;

        /// <summary>
        /// Mail message coded flags, see MailProcessor.MPMessageFlag for definitions;
        /// </summary>
        [MarshalAs(UnmanagedType.I4)]
        public Int32 Flags;

        /// <summary>
        /// Mail message flags string, contains string image (in readeble format) information about message flags;
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSMALLSTRING_LENGTH)]
        public string FlagsStr;

        /// <summary>
        /// Internal creating date string in internal MP SDK format.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSMALLSTRING_LENGTH)]
        public string CreateDateStr;

        /// <summary>
        /// Internal recieving date string in internal MP SDK format.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValTStr, SizeConst = MPConst.MSMALLSTRING_LENGTH)]
        public string RecvDateStr;

        /// <summary>
        /// Coded message size in bytes;
        /// </summary>
        [MarshalAs(UnmanagedType.I4)]
        public Int32 Size;

        /// <summary>
        /// Internal creating date and time in file time format;
        /// </summary>
        [MarshalAs(UnmanagedType.I8)]
        public Int64 CreateDate;

        /// <summary>
        /// Internal recieving date and time in file time format;
        /// </summary>
        [MarshalAs(UnmanagedType.I8)]
        public Int64 RecvDate;

        /// <summary>
        /// Message priority, may be from 1 (highest) to 5 (lowest) - see SMTP protocol RFC for details.
        /// </summary>
        [MarshalAs(UnmanagedType.I4)]
        public Int32 Priority;
    }

    /// <summary>
    /// This class displayed flags used for save mail messages to file
    /// </summary>
    public static class MPSaveFlags
    {
        /// <summary>
        /// Save flag, defines that mail message will ba saved as mail message.
        /// Thius flag can use combined with other flags.
        /// </summary>
        public const int SaveAsMessage = 0x00000000;    // convert mail message to EML file

        /// <summary>
        /// Save flag, defines that mail message will ba saved as text.
        /// Thius flag can use combined with other flags.
        /// </summary>
        public const int SaveAsText = 0x00000002;       // convert mail message to TXT file

        /// <summary>
        /// Save flag, defines that mail message attached files will ba saved in files.
        /// Thius flag can use combined with other flags.
        /// </summary>
        public const int SaveAttach = 0x00000004;       // extract attach and include messages to file
    }

    /// <summary>
    /// This library export all functions of MP SDK. Mail Resource Kit is a class library for reading, 
    /// searching and sorting MS Outlook Mail Folders (*.pab and *.pst), as well as for export messages to SMTP formatted text files (*.eml).
    /// </summary>
    public static class MPWrap
    {
        const string LibName = "Engine.dll";

        /// <summary>
        /// This function launch internal mailbox finder.
        /// </summary>
        /// <param name="path">Start searching path (StringBuilder wrap)</param>
        [DllImport(LibName, EntryPoint = "FindMailboxes@4", CharSet = CharSet.Ansi)]
        public static extern void FindMailboxes(StringBuilder path);

        /// <summary>
        /// This function stop internal mailbox finder.
        /// </summary>
        [DllImport(LibName, EntryPoint = "StopFindMailboxes@0", CharSet = CharSet.Ansi)]
        public static extern void StopFindMailboxe();

        /// <summary>
        /// This function get all registered on computer mailboxes, serach include Outlook Express and MS Outlook.
        /// </summary>
        /// <param name="list">Mailboxes list - "," delimeted (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetAllMailboxes@4", CharSet = CharSet.Ansi)]
        public static extern int GetAllMailboxes(StringBuilder list);

        /// <summary>
        /// This function get all availavle MS Win32 MAPI profiles.
        /// </summary>
        /// <param name="list">Profile list - "," delimeted (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetMSOMailboxes@4", CharSet = CharSet.Ansi)]
        public static extern int GetMSOMailboxes(StringBuilder list);
        /// <summary>
        /// This function get MS Outlook autocomplete email list.
        /// </summary>
        /// <param name="list">Email  list - "," delimeted (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetMSOAutocomplete@4", CharSet = CharSet.Ansi)]
        public static extern int GetMSOAutocomplete(StringBuilder list);

        /// <summary>
        /// This function get folder list from MS Outlook vCards folder.
        /// </summary>
        /// <param name="list">Directory list - "," delimeted (StringBuilder wrap)</param>
        [DllImport(LibName, EntryPoint = "GetMSOvCards@4", CharSet = CharSet.Ansi)]
        public static extern int GetMSOvCards(StringBuilder list);

        /// <summary>
        /// This function get default MS Windows MAPI profile.
        /// </summary>
        /// <param name="list">Default profile name. (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 1 - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetMSODefaultProfile@4", CharSet = CharSet.Ansi)]
        public static extern int GetMSODefaultProfile(StringBuilder list);

        /// <summary>
        /// This function get Outlook Expreee mailbox path.
        /// </summary>
        /// <param name="path">Outlook Express mailbox path. (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetOEMailbox@4", CharSet = CharSet.Ansi)]
        public static extern int GetOEMailbox(StringBuilder path);

        /// <summary>
        /// This function get Outlook Expreee address book file path.
        /// </summary>
        /// <param name="path">Outlook Express address book file path. (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetOEABPath@4", CharSet = CharSet.Ansi)]
        public static extern int GetOEABPath(StringBuilder path);

        /// <summary>
        /// This function get Mozila Thunderbird mailbox path.
        /// </summary>
        /// <param name="path">Mozila Thunderbird mailbox path. (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetTBMailbox@4", CharSet = CharSet.Ansi)]
        public static extern int GetTBMailbox(StringBuilder path);

        /// <summary>
        /// This function get Mozila Thunderbird address book file path.
        /// </summary>
        /// <param name="path">Mozila Thunderbird address book file path. (StringBuilder wrap)</param>
        /// <returns>This function return mailbox image count:
        /// 0..n - OK mailbox list successfully created;
        /// -1 - MAPI not initialized;
        /// -2 - Cannot get mailbox content.
        /// </returns>
        [DllImport(LibName, EntryPoint = "GetTBABPath@4", CharSet = CharSet.Ansi)]
        public static extern int GetTBABPath(StringBuilder path);

        /// <summary>
        /// This function open specified mailbox.
        /// </summary>
        [DllImport(LibName, EntryPoint = "OpenMailbox@4", CharSet = CharSet.Ansi)]
        public static extern int OpenMailbox(String fileName);

        /// <summary>
        /// This function close specified mailbox;
        /// </summary>
        /// <param name="handle">Mailbox handle.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "CloseMailbox@4", CharSet = CharSet.Ansi)]
        public static extern int CloseMailbox(int handle);

        [DllImport(LibName, EntryPoint = "GetFolderCount@4", CharSet = CharSet.Ansi)]
        public static extern int GetFolderCount(int mailboxHandle);

        /// <summary>
        /// This method get specified folder properties for specified mailbox.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="folder">Folder properies structure, see MailProcessor.FolderProp for details.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetFolderProp@12", CharSet = CharSet.Ansi)]
        public static extern int GetFolderProp(int mailboxHandle, int folderIndex, out FolderProp folder);

        /// <summary>
        /// This method get number of mail messages template in specifyed folder of mailbox.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <returns>Number of mail messages in mailbox. Error if less then 0.</returns>
        [DllImport(LibName, EntryPoint = "GetMailCount@8", CharSet = CharSet.Ansi)]
        public static extern int GetMailCount(int mailboxHandle, int folderIndex);

        /// <summary>
        /// This funcion returns mail message proerties image.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="mailprop">Mail properties image, see MailProcessor.MailProp for details.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetMailProp@16", CharSet = CharSet.Ansi)]
        public static extern int GetMailProp(int mailboxHandle, int folderIndex, int mailIndex, out MailProp mailprop);

        /// <summary>
        /// This function get length of mail message body (in bytes).
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="Len">Will recieve body part length.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetMailBodyLength@16", CharSet = CharSet.Ansi)]
        public static extern int GetMailBodyLength(int mailboxHandle, int folderIndex, int mailIndex, out Int64 Len);

        /// <summary>
        /// This function get mail message body part.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="body">Message body buffer. Reserve buffer for this parameter before call this function.
        /// Size of buffer can be get froom mail properties image (see GetMailProp for details.)</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetMailBody@16", CharSet = CharSet.Ansi)]
        public static extern int GetMailBody(int mailboxHandle, int folderIndex, int mailIndex, [MarshalAs(UnmanagedType.LPStr)]StringBuilder body);

        /// <summary>
        /// This function get length of mail massge int internal format (in bytes).
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="Len">This parameter revieve mail message length.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetMailLength@16", CharSet = CharSet.Ansi)]
        public static extern int GetMailLength(int mailboxHandle, int folderIndex, int mailIndex, out Int64 Len);

        /// <summary>
        /// This function get mail message in internal format.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="mail">Buffer for mail message. Reserve buffer for this parameter before call this function.
        /// Size of buffer can be get froom mail properties image (see GetMailLength for details.)</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetMail@16", CharSet = CharSet.Ansi)]
        public static extern int GetMail(int mailboxHandle, int folderIndex, int mailIndex, [MarshalAs(UnmanagedType.LPStr)]StringBuilder mail);

        /// <summary>
        /// This function save mail messages to as file. Default file format is EML (SMTP format).
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="fileName">Output file name. File name must have full path. For example: "C:\folder1\mail_1.eml".</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "SaveMailToFile@16", CharSet = CharSet.Ansi)]
        public static extern int SaveMailToFile(int mailboxHandle, int folderIndex, int mailIndex, String fileName);

        /// <summary>
        /// This function save mail messages to as file.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="fileName">Output file name. File name must have full path. For example: "C:\folder1\mail_1.eml" or "C:\folder1\".</param>
        /// <param name="flag">This param store flags, managed how save funtion will be work. Flags can be combined.
        /// MailProcessor.MPSaveFlags - for details.
        ///  </param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "SaveMailToFileAs@20", CharSet = CharSet.Ansi)]
        public static extern int SaveMailToFileAs(int mailboxHandle, int folderIndex, int mailIndex, String fileName, int flag);

        /// <summary>
        /// This function get attached file count in mail message.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <returns>Number of attached files in mail message or error code if less then 0.</returns>
        [DllImport(LibName, EntryPoint = "GetAttachCount@12", CharSet = CharSet.Ansi)]
        public static extern int GetAttachCount(int mailboxHandle, int folderIndex, int mailIndex);

        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="AttachIndex">Index of attached file in mail message.</param>
        /// <param name="attachprop">Attached files properties image, see MailProcessor.AttachProp for details.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetAttachProp@20", CharSet = CharSet.Ansi)]
        public static extern int GetAttachProp(int mailboxHandle, int folderIndex, int mailIndex, int AttachIndex, out AttachProp attachprop);

        /// <summary>
        /// This function get length of attached file content.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="attachIndex">Index of attached file in mail message.</param>
        /// <param name="Len">This parameters returns content length of attached file.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetAttachLength@20", CharSet = CharSet.Ansi)]
        public static extern int GetAttachLength(int mailboxHandle, int folderIndex, int mailIndex, int attachIndex, out int Len);

        /// <summary>
        /// This function get attached file content.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle (returned by OpenMailbox function).</param>
        /// <param name="folderIndex">Folder index number (get number of folders in mailbox process by GetFolderCount function).</param>
        /// <param name="mailIndex">Mail message number sequnce index. Full set of mail can be gets with mailbox handle
        /// and count of mails processed by GetMailCount function.</param>
        /// <param name="attachIndex">Index of attached file in mail message.</param>
        /// <param name="file">Attached file content.</param>
        /// <returns>OK or error code.</returns>
        [DllImport(LibName, EntryPoint = "GetAttach@20", CharSet = CharSet.Ansi)]
        public static extern int GetAttach(int mailboxHandle, int folderIndex, int mailIndex, int attachIndex, [MarshalAs(UnmanagedType.LPArray)] byte[] file);

        /// <summary>
        /// This function get Mail Processor SDK engine version
        /// </summary>
        /// <returns>Mail processor engine version</returns>
        [DllImport(LibName, EntryPoint = "GetCoreVersion@0", CharSet = CharSet.Ansi)]
        public static extern int GetCoreVersion();

        /// <summary>
        /// This function set registration key to Mail Processor SDK.
        /// Key available only on registred developers by request.
        /// </summary>
        /// <param name="key">Regitration string (show this string in file 62311.reg)</param>
        [DllImport(LibName, EntryPoint = "SetRegisterKey@4", CharSet = CharSet.Ansi)]
        public static extern void SetRegisterKey([MarshalAs(UnmanagedType.LPStr)] String key);

        /// <summary>
        /// If SDK is not registered (without currently used key), then - True;
        /// If SDK is registered - False.
        /// </summary>
        [DllImport(LibName, EntryPoint = "GetRegisterStatus@0", CharSet = CharSet.Ansi)]
        public static extern bool GetRegisterStatus();

        /// <summary>
        /// This method get registartion info about SDK registration key.
        /// Examples:
        /// 
        /// - - MAIL PROCESSOR SDK INFO - -£ Product key is unknown - trial £ Name: ... £ Count: 1 £ 
        /// - - MAIL PROCESSOR SDK INFO - -£ Product trial expired - trial £ Name: ... £ Count: 1 £ 
        /// - - MAIL PROCESSOR SDK INFO - -£ Product success registred - trial £ Name: ... £ Count: 1 £
        /// 
        ///.
        /// </summary>
        /// <remarks>Display only in debug mode.
        /// If debug mode disabled - no information.
        /// Default mode is disabled.
        /// Use SetDebugMode(bool enabled) for enabled debug mode,
        /// Use ShowDebugConsole(bool enabled) for switch on\off debug console.
        /// Use GetRegisterStatus for get SDK status without show messages about status.
        /// ShowDebugConsole is enabled and displayed by default at SetDebugMode(true) execute.</remarks>
        [DllImport(LibName, EntryPoint = "GetRegisterInfo@0", CharSet = CharSet.Ansi)]
        public static extern void GetRegisterInfo();

        /// <summary>
        /// This function enable debug mode. This mode enable internal logging.
        /// </summary>
        /// <param name="enabled">If system to switch on debug mode - TRUE, else - FALSE</param>
        [DllImport(LibName, EntryPoint = "SetDebugMode@2", CharSet = CharSet.Ansi)]
        public static extern void SetDebugMode(bool enabled);

        /// <summary>
        /// This function open debug console. It console can't open in some environment - server
        /// or some services. If debuf mode is enabled - application writes information in *.log files.
        /// </summary>
        /// <param name="enabled">If system to switch on debug mode - TRUE, else - FALSE</param>
        [DllImport(LibName, EntryPoint = "ShowDebugConsole@2", CharSet = CharSet.Ansi)]
        public static extern void ShowDebugConsole(bool enabled);

        /// <summary>
        /// This function returns count of accounts of defined MP SDK profiles.
        /// </summary>
        [DllImport(LibName, EntryPoint = "GetACCount@0", CharSet = CharSet.Ansi)]
        public static extern int GetACCount();

        /// <summary>
        /// This functon returns account image of defined MP SDK profile.
        /// </summary>
        [DllImport(LibName, EntryPoint = "GetAC@8", CharSet = CharSet.Ansi)]
        public static extern int GetAC(int number, StringBuilder account);

        /// <summary>
        /// This function open mailbox otyside MAPI or IMAP profile and has extend parameter for access rules.
        /// </summary>
        [DllImport(LibName, EntryPoint = "OpenMailboxEx@5", CharSet = CharSet.Ansi)]
        public static extern int OpenMailboxEx(
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder fileName,
            byte accessFlag);

        /// <summary>
        /// This function create folder in mailbox.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle</param>
        /// <param name="perentFolderIndex">Perent folder index, for rootr folder - enter -1</param>
        /// <param name="folderName">Folder name</param>
        /// <param name="folderProp">Fcreated folder identification info</param>
        /// <returns>Error code or OK code</returns>
        [DllImport(LibName, EntryPoint = "CreateFolder@16", CharSet = CharSet.Ansi)]
        public static extern int CreateFolder(
            int mailboxHandle,
            int perentFolderIndex,
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder folderName,
            out FolderProp folderProp);

        /// <summary>
        /// This function delete folder from mailbox.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle</param>
        /// <param name="folderIndex">Folder index number</param>
        /// <returns>Error code or OK code</returns>
        [DllImport(LibName, EntryPoint = "DeleteFolder@8", CharSet = CharSet.Ansi)]
        public static extern int DeleteFolder(
            int mailboxHandle,
            int folderIndex);

        /// <summary>
        /// This function create message.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle.</param>
        /// <param name="folderIndex">Folder index in mailbox.</param>
        /// <param name="mail">Message as instance in eml format, need fill at least to, from and mime-version field.</param>
        /// <param name="size">Message size.</param>
        /// <returns>Error code or OK code.</returns>
        [DllImport(LibName, EntryPoint = "CreateMail@16", CharSet = CharSet.Ansi)]
        public static extern int CreateMail(
            int mailboxHandle,
            int folderIndex,
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder mail,
            int size);

        /// <summary>
        /// This function create message from file (.eml, .msg or other format).
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle.</param>
        /// <param name="folderIndex">Folder index in mailbox.</param>
        /// <param name="fileName">Message file name. File muso be valid standard MSG or EML format file.</param>
        /// <returns>Error code or OK code.</returns>
        [DllImport(LibName, EntryPoint = "CreateMailFromFile@12", CharSet = CharSet.Ansi)]
        public static extern int CreateMailFromFile(
            int mailboxHandle,
            int folderIndex,
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder fileName);

        /// <summary>
        /// This function delete message from mailbox.
        /// </summary>
        /// <param name="mailboxHandle">Mailbox handle.</param>
        /// <param name="folderIndex">Folder index in mailbox.</param>
        /// <param name="mailIndex">Mail index.</param>
        /// <returns>Error code or OK code.</returns>
        [DllImport(LibName, EntryPoint = "DeleteMail@12", CharSet = CharSet.Ansi)]
        public static extern int DeleteMail(
            int mailboxHandle,
            int folderIndex,
            int mailIndex);

        /// <summary>
        /// This function is convert message from EML (MIME format) to MSG format.
        /// </summary>
        /// <param name="emlFileName">EML source file name</param>
        /// <param name="msgFileName">MSG file name (output file)</param>
        /// <returns>Error code or sucess code.</returns>
        [DllImport(LibName, EntryPoint = "EMLToMSG@8", CharSet = CharSet.Ansi)]
        public static extern int EMLToMSG(
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder emlFileName,
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder msgFileName);

        /// <summary>
        /// This function is convert message from MSG format to EML (MIME Format).
        /// </summary>
        /// <param name="msgFileName">MSG source message file name.</param>
        /// <param name="emlFileName">EML file name (output file).</param>
        /// <returns>Error code or success code.</returns>
        [DllImport(LibName, EntryPoint = "MSGToEML@8", CharSet = CharSet.Ansi)]
        public static extern int MSGToEML(
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder msgFileName,
            [MarshalAs(UnmanagedType.LPStr)]StringBuilder emlFileName);

        /// <summary>
        /// This function can be used for MS Outlook MAPI profiles addres book export to CSV file format.
        /// </summary>
        /// <param name="profile">PR_DISPLAY_NAME proparty (MS_Exchange_Server).</param>
        /// <param name="addresses">Buffer for contact addresses (data exchange wrapper).</param>
        /// <returns>OK or error code</returns>
        [DllImport(LibName, EntryPoint = "GetMSOAB@8", CharSet = CharSet.Ansi)]
        public static extern int GetMSOAB(StringBuilder profile, StringBuilder addresses);

        /// <summary>
        /// This function can be used for Microsoft Outlook Express address book export to CSV file format.
        /// </summary>
        /// <param name="profile">Common address book path on system.</param>
        /// <param name="addresses">Buffer for contact addresses (data exchange wrapper).</param>
        /// <returns>OK or error code</returns>
        /// <remarks>Need WAB 6 library or higher for this function.</remarks>
        [DllImport(LibName, EntryPoint = "GetOEAB@8", CharSet = CharSet.Ansi)]
        public static extern int GetOEAB(StringBuilder profile, StringBuilder addresses);

        /// <summary>
        /// This function can be used for Mozilal Thuderbird MAILBOX file address book export to CSV file format.
        /// </summary>
        /// <param name="profile">MS_Exchange_Server address book PR_DISPLAY_NAME proparty.</param>
        /// <param name="addresses">Buffer for contact addresses (data exchange wrapper).</param>
        /// <returns>OK or error code</returns>
        [DllImport(LibName, EntryPoint = "GetTBAB@8", CharSet = CharSet.Ansi)]
        public static extern int GetTBAB(StringBuilder profile, StringBuilder addresses);

        /// <summary>
        /// This function control buffer and mail message format.
        /// </summary>
        /// <param name="Enabled">If must returns messages in internal Mailprocessor format - FALSE. Else - TRUE.</param>
        /// <remarks>In EML format some special commands is duplicated (mime-version for example) and also more recipient
        /// format is suspicious.</remarks>
        [DllImport(LibName, EntryPoint = "GetMailInEMLFormat@2", CharSet = CharSet.Ansi)]
        public static extern int GetMailInEMLFormat(bool Enabled);
    }
}
