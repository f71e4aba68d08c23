/*
 * Enumerations for border style, mouse button and print scaling, each tagged with a fixed Guid for
 * COM; members take implicit values counting up from zero.
 */
namespace TELMETIA
{
    using System.Runtime.InteropServices;

    [Guid("17DCD48C-BB15-41C0-9AD2-11A9BC0D962D")]
    public enum TxActiveFormBorderStyle
    {
        afbNone,
        afbSingle,
        afbSunken,
        afbRaised
    }

    [Guid("7DD65350-D02A-4847-BD33-3CC2B40BDFF7")]
    public enum TxMouseButton
    {
        mbLeft,
        mbRight,
        mbMiddle
    }

    [Guid("48C8F85F-B0EF-4F67-B9C7-251D1E11B69B")]
    public enum TxPrintScale
    {
        poNone,
        poProportional,
        poPrintToFit
    }
}
