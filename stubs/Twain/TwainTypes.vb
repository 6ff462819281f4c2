' Stands in for the TWAIN driver (twain.h of twain_32.dll): the codes and structures that DSM_Entry
' takes. Structures are classes, so that passing one stands for the pointer (TW_MEMREF) the driver
' gets.

Public Enum TwRC
    Success = 0
    Failure = 1
    DSEvent = 4
    NotDSEvent = 5
    XferDone = 6
End Enum

Public Enum TwDG
    Control = 1
    Image = 2
End Enum

Public Enum TwDAT
    [Event] = &H2
    Identity = &H3
    Parent = &H4
    PendingXfers = &H5
    UserInterface = &H9
    ImageNativeXfer = &H104
End Enum

Public Enum TwMSG
    Null = &H0
    [Get] = &H1
    GetDefault = &H3
    Reset = &H7
    XFerReady = &H101
    CloseDSReq = &H102
    CloseDSOK = &H103
    DeviceEvent = &H104
    OpenDSM = &H301
    CloseDSM = &H302
    OpenDS = &H401
    CloseDS = &H402
    UserSelect = &H403
    DisableDS = &H501
    EnableDS = &H502
    ProcessEvent = &H601
    EndXfer = &H701
End Enum

Public Class TwIdentity
    Public Id As Integer
    Public Manufacturer As String = ""
    Public ProductFamily As String = ""
    Public ProductName As String = ""
    Public SupportedGroups As Integer
End Class

Public Class TwUserInterface
    Public ShowUI As Boolean
    Public ModalUI As Boolean
    Public ParentHand As IntPtr
End Class

''' <summary>
''' TW_EVENT: the window message the application passes on, and the message the source answers.
''' </summary>
Public Class TwEvent
    Public pEvent As System.Windows.Forms.Message
    Public TWMessage As TwMSG
End Class

Public Class TwPendingXfers
    Public Count As Short
End Class
