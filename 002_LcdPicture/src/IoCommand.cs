/*
 * Declares byte-coded command identifiers, a two-state download flag, ordinal positions within a
 * command buffer, and card type codes as four independent enums with no shared state or call
 * order.
 */
namespace LcdPicture
{
    /// <summary>
    /// Every member has an explicit value, so reordering declarations leaves the codes unchanged,
    /// though the listing is not sorted (0xAA sits among low codes, 0xE1 follows 0xF3).
    /// </summary>
    public enum EIoCommandType
    {
        Command_NOP                 = 0x00,
        Command_SetBitOn            = 0x01,
        Command_SetBitOff           = 0x02,
        Command_SetBitXor           = 0x03,
        Command_SetBitOutput        = 0x04,
        Command_DelayOff            = 0x05,
        Command_SaveDefaule         = 0xAA,
        Command_GetStatusAll        = 0x06,
        Command_GetStatusYBit       = 0x07,
        Command_GetStatusXBit       = 0x08,
        Command_GetAddress          = 0x10,
        Command_SetAddress          = 0x11,
        Command_GET_LOGO_PIC_SIZE   = 0xA1,
        Command_DOWNLOAD_LOGO_PIC   = 0xA2,
        Command_SET_LOGO_DIS_TIME   = 0xA3,
        Command_AutoSendStatus      = 0xE0,
        Command_GetMAC              = 0xF0,
        Command_SetDeviceIP         = 0xF1,
        Command_GetDeviceIP         = 0xF2,
        Command_ResetSystem         = 0xF3,
        Command_KEYDeviceIP         = 0xE1,
        Command_WriteConfigInput    = 0xF4,
        Command_ReadConfigInput     = 0xF5,
    }

    /// <summary>
    /// Implicit values make IDLE zero, so a default-initialized field reads as IDLE.
    /// </summary>
    public enum DownloadStatusEnum
    {
        IDLE,
        DOWNLOADING,
    }

    /// <summary>
    /// Implicit values run 0 to 3 in declaration order; inserting a member before DataBegin shifts
    /// every later position.
    /// </summary>
    public enum ExCommandOffset
    {
        TotalLen,
        Header,
        Command,
        DataBegin
    }

    /// <summary>
    /// Codes are sparse (0x03 then 0x20), so they cannot serve as dense array indexes; zero means
    /// ECard_IP_IO.
    /// </summary>
    public enum ECardIpType
    {
        ECard_IP_IO         = 0x00, // IO
        ECard_IP_REMOTE_IO  = 0x01, // 远程 IO
        ECard_IP_AD         = 0x02, // AD
        ECard_IP_E_TO_USART = 0x03, // 远程 IO 到串口, E to UART
        ECard_IP_IO_TFT     = 0x20, // IO + TFT
    }
}
