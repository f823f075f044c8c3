/*
 * Declares COM-identified enumerations for the control's border setting and for clipboard format
 * numbers, which data-object calls take as a 16-bit format argument.
 */
using System.Runtime.InteropServices;

namespace MCI {

    [Guid("C1A8AF36-1257-101b-8FB0-0020AF039CA3")]
    public enum BorderStyleConstants {

        mciNone = 0x0,

        mciFixedSingle = 0x1
    }

    [Guid("D8898462-742F-11CF-8AEA-00AA00C00905")]
    public enum ClipBoardConstants {

        mciCFText = 0x1,

        mciCFBitmap = 0x2,

        mciCFMetafile = 0x3,

        mciCFDIB = 0x8,

        mciCFPalette = 0x9,

        mciCFEMetafile = 0xE,

        mciCFFiles = 0xF,

        mciCFRTF = -16639
    }
}
