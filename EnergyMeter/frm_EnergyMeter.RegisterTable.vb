' Builds a fixed in-memory table that describes 76 device registers: for each one a short name, a
' hexadecimal address, an access code, a data type code, a zero-filled display value, a readable
' name and a row color. The single function fills MCP39F511_Array in address order, so array index
' 0 to 75 maps to addresses 0x0000 to 0x00E0. Each address is the previous address plus the
' previous register's width in bytes. The width of the zero value text follows the type code.
' Calling the function again rebuilds the whole table and discards whatever values the entries
' held before.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging

Partial Public Class frm_EnergyMeter
    Inherits System.Windows.Forms.Form

#Region " Private Subroutines & Functions "

#Region "Device Specific"

    ''' <summary>
    ''' Fills every slot of MCP39F511_Array with a descriptor and then reports success. There is no
    ''' failure path: the function returns True on every call. The work is a straight run of 76
    ''' blocks. Each block sets the local RegAddress, then writes the same seven fields for one
    ''' index. The table order must match the address order, and each block must set its address
    ''' before formatting it. A block that skips that step would reuse the address of the block
    ''' before it.
    ''' </summary>
    Private Function InitializeMCP39F511Array() As Boolean
        
        ' Holds the byte address of the register being described. It is reassigned at the top of
        ' every block and is turned into text only through ToString("X4"). As a UShort it cannot
        ' go above 0xFFFF, which is well beyond the last address used here, 224.
        Dim RegAddress As UShort
        Dim RegData16 As UShort
        Dim RegData32 As UInt32
        Dim RegData64 As UInt64
        ' All three data holders start at zero and are never changed afterward. Every RegValue
        ' written below is therefore a zero of the right width, such as "0x0000" or "0b" followed
        ' by 32 zeros, not a value read from the device. The three holders exist so that each
        ' block can format a zero of the right size and radix.
        RegData64 = 0
        RegData32 = 0
        RegData16 = 0

        '// Initialize the register array
        ReDim MCP39F511_Array(75) '// Register array has 76 entries (0 thru 75)

        '-------------------------------------------------------------
        '// Instruction Pointer
        RegAddress = 0 '// Instruction Pointer =  0x0000;
        ' Every block follows the same pattern: a short RegName, the formatted address, an access
        ' code, a type code, a zero value sized to that type, a readable name, and a band color.
        ' Index 0 sits at address 0 and is a 16-bit entry, so the next entry starts at address 2.
        MCP39F511_Array(0).RegName = "InstPoint"
        ' "0x" plus ToString("X4") gives a four-digit, zero-padded, uppercase hex address. Here 0
        ' becomes "0x0000". Later, 94 becomes "0x005E" and 224 becomes "0x00E0". X4 pads but never
        ' cuts digits, and every address here fits in four digits.
        MCP39F511_Array(0).RegAddress = "0x" + RegAddress.ToString("X4")
        ' The access codes used in this table are "R" for read-only, "R/W" for read/write and "-"
        ' for reserved. Every entry in the first band, indices 0 to 22, is either "R" or "-".
        MCP39F511_Array(0).RegReadWrite = "R"
        MCP39F511_Array(0).RegDataType = "u16"
        ' For the u16, s16 and unsigned 16-bit entries, the value is shown as four hex digits, one
        ' digit per 4 bits. Because RegData64 is zero, "X4" gives "0x0000". The 64-bit holder is
        ' reused for all hex widths, and only the format string sets how many digits appear.
        MCP39F511_Array(0).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(0).RegFriendlyName = "Instruction Pointer"
        MCP39F511_Array(0).RowColor = Color.Yellow

        '// System Status
        RegAddress = 2 '// System Status =  0x0002;
        MCP39F511_Array(1).RegName = "SysStat"
        MCP39F511_Array(1).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(1).RegReadWrite = "R"
        MCP39F511_Array(1).RegDataType = "b16"
        ' Entries with a "b" type code are shown in binary instead of hex. Convert.ToString with
        ' base 2 turns zero into "0", and PadLeft to 16 turns that into sixteen zeros. The result
        ' is "0b0000000000000000", one character per bit of the 16-bit register.
        MCP39F511_Array(1).RegValue = "0b" + Convert.ToString(RegData16, 2).PadLeft(16, "0"c)
        MCP39F511_Array(1).RegFriendlyName = "System Status"
        MCP39F511_Array(1).RowColor = Color.Yellow

        '// System version
        RegAddress = 4 '// System version =  0x0004;
        MCP39F511_Array(2).RegName = "SysVer"
        MCP39F511_Array(2).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(2).RegReadWrite = "R"
        MCP39F511_Array(2).RegDataType = "u16"
        MCP39F511_Array(2).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(2).RegFriendlyName = "System Version"
        MCP39F511_Array(2).RowColor = Color.Yellow

        '// Voltage RMS
        RegAddress = 6 ' //Voltage RMS=  0x0006;
        ' The address moves forward by the width of the entry before it: 4 (SysVer, u16) plus 2
        ' gives 6. This width-based step holds for every block in the table and is the rule to
        ' keep when inserting or resizing entries.
        MCP39F511_Array(3).RegName = "VoltRMS"
        MCP39F511_Array(3).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(3).RegReadWrite = "R"
        MCP39F511_Array(3).RegDataType = "u16"
        MCP39F511_Array(3).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(3).RegFriendlyName = "Voltage RMS"
        MCP39F511_Array(3).RowColor = Color.Yellow

        '// Line Frequency
        RegAddress = 8 '// Line Frequency=  0x0008;
        MCP39F511_Array(4).RegName = "LinFreq"
        MCP39F511_Array(4).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(4).RegReadWrite = "R"
        MCP39F511_Array(4).RegDataType = "u16"
        MCP39F511_Array(4).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(4).RegFriendlyName = "Line Frequency"
        MCP39F511_Array(4).RowColor = Color.Yellow

        '// Analog Input Voltage
        RegAddress = 10 '// Analog Input Voltage=  0x000A;
        MCP39F511_Array(5).RegName = "AnalInVolt"
        MCP39F511_Array(5).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(5).RegReadWrite = "R"
        MCP39F511_Array(5).RegDataType = "u16"
        MCP39F511_Array(5).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(5).RegFriendlyName = "Analog Input Voltage"
        MCP39F511_Array(5).RowColor = Color.Yellow

        '// Power Factor
        RegAddress = 12 '// Power Factor=  0x000C;
        MCP39F511_Array(6).RegName = "PowFact"
        MCP39F511_Array(6).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(6).RegReadWrite = "R"
        ' The type code is "s16", but the value is still written as unsigned hex from the zero
        ' holder. A signed register therefore looks the same as a u16 in this table until its
        ' value text is replaced.
        MCP39F511_Array(6).RegDataType = "s16"
        MCP39F511_Array(6).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(6).RegFriendlyName = "Power Factor"
        MCP39F511_Array(6).RowColor = Color.Yellow

        '// Current RMS
        RegAddress = 14 '// Current RMS=  0x000E;
        MCP39F511_Array(7).RegName = "CurRMS"
        MCP39F511_Array(7).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(7).RegReadWrite = "R"
        ' This is the first 32-bit entry. It takes up addresses 14 through 17, so the next block
        ' starts at 18 instead of 16.
        MCP39F511_Array(7).RegDataType = "u32"
        ' "X8" gives eight hex digits for the 32-bit types, so this value is "0x00000000".
        MCP39F511_Array(7).RegValue = "0x" + RegData64.ToString("X8") '// Max is 0xFFFFFFFF
        MCP39F511_Array(7).RegFriendlyName = "Current RMS"
        MCP39F511_Array(7).RowColor = Color.Yellow

        '// Active Power
        RegAddress = 18 '// Active Power=  0x0012;
        MCP39F511_Array(8).RegName = "ActPow"
        MCP39F511_Array(8).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(8).RegReadWrite = "R"
        MCP39F511_Array(8).RegDataType = "u32"
        MCP39F511_Array(8).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(8).RegFriendlyName = "Active Power"
        MCP39F511_Array(8).RowColor = Color.Yellow

        '// Reactive Power
        RegAddress = 22 '// Reactive Power=  0x0016;
        MCP39F511_Array(9).RegName = "ReactPow"
        MCP39F511_Array(9).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(9).RegReadWrite = "R"
        MCP39F511_Array(9).RegDataType = "u32"
        MCP39F511_Array(9).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(9).RegFriendlyName = "Reactive Power"
        MCP39F511_Array(9).RowColor = Color.Yellow

        '// Apparent Power
        RegAddress = 26 '// Apparent Power=  0x001A;
        MCP39F511_Array(10).RegName = "AppPow"
        MCP39F511_Array(10).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(10).RegReadWrite = "R"
        MCP39F511_Array(10).RegDataType = "u32"
        MCP39F511_Array(10).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(10).RegFriendlyName = "Apparent Power"
        MCP39F511_Array(10).RowColor = Color.Yellow

        '// Import Active Energy Counter (u64) ; 8-byte
        RegAddress = 30 '// 0x001E
        ' This is the first of four 64-bit counters. Each one spans 8 bytes, so their addresses
        ' run 30, 38, 46 and 54, and the entry after the last one starts at 54 + 8 = 62.
        MCP39F511_Array(11).RegName = "ImpActEnergyCount"
        MCP39F511_Array(11).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(11).RegReadWrite = "R"
        MCP39F511_Array(11).RegDataType = "u64"
        ' "X16" gives sixteen hex digits for the 64-bit types, so the value is
        ' "0x0000000000000000".
        MCP39F511_Array(11).RegValue = "0x" + RegData64.ToString("X16") '// Max is 0xFFFFFFFFFFFFFFFF
        MCP39F511_Array(11).RegFriendlyName = "Import Active Energy Counter"
        MCP39F511_Array(11).RowColor = Color.Yellow

        '// Export Active Energy Counter (u64) ; 8-byte
        RegAddress = 38 '// 0x0026;
        MCP39F511_Array(12).RegName = "ExpActEnergyCount"
        MCP39F511_Array(12).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(12).RegReadWrite = "R"
        MCP39F511_Array(12).RegDataType = "u64"
        MCP39F511_Array(12).RegValue = "0x" + RegData64.ToString("X16") '// Max is 0xFFFFFFFFFFFFFFFF
        MCP39F511_Array(12).RegFriendlyName = "Export Active Energy Counter"
        MCP39F511_Array(12).RowColor = Color.Yellow

        '// Import Reactive Energy Counter (u64) ; 8-byte
        RegAddress = 46 '// 0x002E;
        MCP39F511_Array(13).RegName = "ImpReactEnergyCount"
        MCP39F511_Array(13).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(13).RegReadWrite = "R"
        MCP39F511_Array(13).RegDataType = "u64"
        MCP39F511_Array(13).RegValue = "0x" + RegData64.ToString("X16") '// Max is 0xFFFFFFFFFFFFFFFF
        MCP39F511_Array(13).RegFriendlyName = "Import Reactive Energy Counter"
        MCP39F511_Array(13).RowColor = Color.Yellow

        '// Export Reactive Energy Counter (u64) ; 8-byte
        RegAddress = 54 ' //0x0036;
        MCP39F511_Array(14).RegName = "ExpReactEnergyCount"
        MCP39F511_Array(14).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(14).RegReadWrite = "R"
        MCP39F511_Array(14).RegDataType = "u64"
        MCP39F511_Array(14).RegValue = "0x" + RegData64.ToString("X16") '// Max is 0xFFFFFFFFFFFFFFFF
        MCP39F511_Array(14).RegFriendlyName = "Export Reactive Energy Counter"
        MCP39F511_Array(14).RowColor = Color.Yellow

        '// Minimum Record 1
        RegAddress = 62 '// 0x003E
        ' Entries 15 to 22 are eight 32-bit slots, four bytes apart from 62 to 90. Records and
        ' reserved slots alternate in pairs. The last slot ends at 93, which puts the next block
        ' at 94.
        MCP39F511_Array(15).RegName = "MinRec1"
        MCP39F511_Array(15).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(15).RegReadWrite = "R"
        MCP39F511_Array(15).RegDataType = "u32"
        MCP39F511_Array(15).RegValue = "0x" + RegData64.ToString("X8") '// Max is 0xFFFFFFFF
        MCP39F511_Array(15).RegFriendlyName = "Minimum Record 1"
        MCP39F511_Array(15).RowColor = Color.Yellow

        ' //Minimum Record 2
        RegAddress = 66 '// 0x0042
        MCP39F511_Array(16).RegName = "MinRec2"
        MCP39F511_Array(16).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(16).RegReadWrite = "R"
        MCP39F511_Array(16).RegDataType = "u32"
        MCP39F511_Array(16).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(16).RegFriendlyName = "Minimum Record 2"
        MCP39F511_Array(16).RowColor = Color.Yellow

        '// Reserved
        RegAddress = 70 '// 0x46
        MCP39F511_Array(17).RegName = "Reserved1"
        MCP39F511_Array(17).RegAddress = "0x" + RegAddress.ToString("X4")
        ' Reserved entries use access code "-" and the readable name "Reserved". They are still
        ' listed at their own addresses, so that the address sequence has no gaps. Each reserved
        ' slot is given a different RegName, numbered 1 through 21, so no two entries share a
        ' name.
        MCP39F511_Array(17).RegReadWrite = "-"
        MCP39F511_Array(17).RegDataType = "u32"
        MCP39F511_Array(17).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(17).RegFriendlyName = "Reserved"
        MCP39F511_Array(17).RowColor = Color.Yellow

        '// Reserved
        RegAddress = 74 '// 0x004A
        MCP39F511_Array(18).RegName = "Reserved2"
        MCP39F511_Array(18).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(18).RegReadWrite = "-"
        MCP39F511_Array(18).RegDataType = "u32"
        MCP39F511_Array(18).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(18).RegFriendlyName = "Reserved"
        MCP39F511_Array(18).RowColor = Color.Yellow

        '// Maximum Record 1
        RegAddress = 78 '// 0x004E
        MCP39F511_Array(19).RegName = "MaxRec1"
        MCP39F511_Array(19).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(19).RegReadWrite = "R"
        MCP39F511_Array(19).RegDataType = "u32"
        MCP39F511_Array(19).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(19).RegFriendlyName = "Maximum Record 1"
        MCP39F511_Array(19).RowColor = Color.Yellow

        '// Maximum Record 2
        RegAddress = 82 '// 0x0052
        MCP39F511_Array(20).RegName = "MaxRec2"
        MCP39F511_Array(20).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(20).RegReadWrite = "R"
        MCP39F511_Array(20).RegDataType = "u32"
        MCP39F511_Array(20).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(20).RegFriendlyName = "Maximum Record 2"
        MCP39F511_Array(20).RowColor = Color.Yellow

        '// Reserved
        RegAddress = 86 '// 0x56;
        MCP39F511_Array(21).RegName = "Reserved3"
        MCP39F511_Array(21).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(21).RegReadWrite = "-"
        MCP39F511_Array(21).RegDataType = "u32"
        MCP39F511_Array(21).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(21).RegFriendlyName = "Reserved"
        MCP39F511_Array(21).RowColor = Color.Yellow

        '// Reserved
        RegAddress = 90 '// 0x5A;
        MCP39F511_Array(22).RegName = "Reserved4"
        MCP39F511_Array(22).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(22).RegReadWrite = "-"
        MCP39F511_Array(22).RegDataType = "u32"
        MCP39F511_Array(22).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(22).RegFriendlyName = "Reserved"
        MCP39F511_Array(22).RowColor = Color.Yellow

        '-------------------------------------------------------------
        '// Calibration Register Delimiter
        RegAddress = 94 '// 0x05E
        ' The color band changes here from Yellow to Aquamarine, and the access code changes from
        ' read-only to "R/W". This block is 16 bits wide at 94 ("0x005E"), so the gains that
        ' follow step by 2, from 96 to 102.
        MCP39F511_Array(23).RegName = "CalibRegDelimiter"
        MCP39F511_Array(23).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(23).RegReadWrite = "R/W"
        MCP39F511_Array(23).RegDataType = "u16"
        MCP39F511_Array(23).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(23).RegFriendlyName = "Calibration Register Delimiter"
        ' RowColor splits the table into five bands: Yellow for indices 0–22, Aquamarine for
        ' 23–33, Beige for 34–48, LightCyan for 49–61 and LightPink for 62–75. The color changes
        ' only at those index boundaries.
        MCP39F511_Array(23).RowColor = Color.Aquamarine

        '// Gain Current RMS
        RegAddress = 96 '// 0x060
        MCP39F511_Array(24).RegName = "GainCurRMS"
        MCP39F511_Array(24).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(24).RegReadWrite = "R/W"
        MCP39F511_Array(24).RegDataType = "u16"
        MCP39F511_Array(24).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(24).RegFriendlyName = "Gain Current RMS"
        MCP39F511_Array(24).RowColor = Color.Aquamarine

        '// Gain Voltage RMS
        RegAddress = 98 '// 0x062 ;
        MCP39F511_Array(25).RegName = "GainVoltRMS"
        MCP39F511_Array(25).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(25).RegReadWrite = "R/W"
        MCP39F511_Array(25).RegDataType = "u16"
        MCP39F511_Array(25).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(25).RegFriendlyName = "Gain Voltage RMS"
        MCP39F511_Array(25).RowColor = Color.Aquamarine

        '// Gain Active Power
        RegAddress = 100 '// 0x064 ;
        MCP39F511_Array(26).RegName = "GainActPow"
        MCP39F511_Array(26).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(26).RegReadWrite = "R/W"
        MCP39F511_Array(26).RegDataType = "u16"
        MCP39F511_Array(26).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(26).RegFriendlyName = "Gain Active Power"
        MCP39F511_Array(26).RowColor = Color.Aquamarine

        '// Gain Reactive Power
        RegAddress = 102 '// 0x066 ;
        MCP39F511_Array(27).RegName = "GainReactPow"
        MCP39F511_Array(27).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(27).RegReadWrite = "R/W"
        MCP39F511_Array(27).RegDataType = "u16"
        MCP39F511_Array(27).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(27).RegFriendlyName = "Gain Reactive Power"
        MCP39F511_Array(27).RowColor = Color.Aquamarine

        '// Offset Current RMS
        RegAddress = 104 '// 0x068 ;
        ' The offset entries are 32-bit signed ("s32"). They sit at 104, 108 and 112, four bytes
        ' apart, after the last 16-bit gain at 102.
        MCP39F511_Array(28).RegName = "OffCurRMS"
        MCP39F511_Array(28).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(28).RegReadWrite = "R/W"
        MCP39F511_Array(28).RegDataType = "s32"
        ' Signed 32-bit entries also use "X8", so a zero shows as "0x00000000", the same as a u32.
        MCP39F511_Array(28).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(28).RegFriendlyName = "Offset Current RMS"
        MCP39F511_Array(28).RowColor = Color.Aquamarine

        '// Offset Active Power
        RegAddress = 108 '// 0x06C ;
        MCP39F511_Array(29).RegName = "OffActPow"
        MCP39F511_Array(29).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(29).RegReadWrite = "R/W"
        MCP39F511_Array(29).RegDataType = "s32"
        MCP39F511_Array(29).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(29).RegFriendlyName = "Offset Active Power"
        MCP39F511_Array(29).RowColor = Color.Aquamarine

        '// Offset Reactive Power
        RegAddress = 112 '// 0x070 ;
        MCP39F511_Array(30).RegName = "OffReactPow"
        MCP39F511_Array(30).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(30).RegReadWrite = "R/W"
        MCP39F511_Array(30).RegDataType = "s32"
        MCP39F511_Array(30).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(30).RegFriendlyName = "Offset Reactive Power"
        MCP39F511_Array(30).RowColor = Color.Aquamarine

        '// DC Offset Current
        RegAddress = 116 '// 0x074 ;
        ' The table returns to 16-bit entries here: 112 + 4 = 116. Then 116 + 2 = 118 and 118 + 2
        ' = 120.
        MCP39F511_Array(31).RegName = "DC_OffCur"
        MCP39F511_Array(31).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(31).RegReadWrite = "R/W"
        MCP39F511_Array(31).RegDataType = "s16"
        MCP39F511_Array(31).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(31).RegFriendlyName = "DC Offset Current"
        MCP39F511_Array(31).RowColor = Color.Aquamarine

        '// Phase Compensation
        RegAddress = 118 '// 0x076 ;
        MCP39F511_Array(32).RegName = "PhaseComp"
        MCP39F511_Array(32).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(32).RegReadWrite = "R/W"
        MCP39F511_Array(32).RegDataType = "s16"
        MCP39F511_Array(32).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(32).RegFriendlyName = "Phase Compensation"
        MCP39F511_Array(32).RowColor = Color.Aquamarine

        '// Apparent Power Divisor
        RegAddress = 120 '// 0x078 ;
        MCP39F511_Array(33).RegName = "AppPowDiv"
        MCP39F511_Array(33).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(33).RegReadWrite = "R/W"
        MCP39F511_Array(33).RegDataType = "u16"
        MCP39F511_Array(33).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(33).RegFriendlyName = "Apparent Power Divisor"
        MCP39F511_Array(33).RowColor = Color.Aquamarine

        '// System Configuration
        RegAddress = 122 '// 0x07A ;
        ' This is the first 32-bit bit-field ("b32"). It is written as "0b" followed by 32 zeros,
        ' taken from the 32-bit holder padded to 32 characters. It also starts the Beige band.
        MCP39F511_Array(34).RegName = "SysConf"
        MCP39F511_Array(34).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(34).RegReadWrite = "R/W"
        MCP39F511_Array(34).RegDataType = "b32"
        ' The 32-bit holder is used here, not the 16-bit one, so that the width of the padding and
        ' the width of the register match. PadLeft(32) makes the text always 34 characters long,
        ' counting the prefix.
        MCP39F511_Array(34).RegValue = "0b" + Convert.ToString(RegData32, 2).PadLeft(32, "0"c)
        MCP39F511_Array(34).RegFriendlyName = "System Configuration"
        MCP39F511_Array(34).RowColor = Color.Beige

        '// Event Configuration
        RegAddress = 126 '// 0x07E ;
        MCP39F511_Array(35).RegName = "EventConf"
        MCP39F511_Array(35).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(35).RegReadWrite = "R/W"
        MCP39F511_Array(35).RegDataType = "b32"
        MCP39F511_Array(35).RegValue = "0b" + Convert.ToString(RegData32, 2).PadLeft(32, "0"c)
        MCP39F511_Array(35).RegFriendlyName = "Event Configuration"
        MCP39F511_Array(35).RowColor = Color.Beige

        '// Range
        RegAddress = 130 '// 0x82 ;
        ' The two b32 entries before this one sit at 122 and 126, so Range lands at 126 + 4 = 130.
        MCP39F511_Array(36).RegName = "Range"
        MCP39F511_Array(36).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(36).RegReadWrite = "R/W"
        MCP39F511_Array(36).RegDataType = "u32"
        MCP39F511_Array(36).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(36).RegFriendlyName = "Range"
        MCP39F511_Array(36).RowColor = Color.Beige

        '// Calibration Current
        RegAddress = 134 '// 0x86 ;
        MCP39F511_Array(37).RegName = "CalibCur"
        MCP39F511_Array(37).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(37).RegReadWrite = "R/W"
        MCP39F511_Array(37).RegDataType = "u32"
        MCP39F511_Array(37).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(37).RegFriendlyName = "Calibration Current"
        MCP39F511_Array(37).RowColor = Color.Beige

        '// Calibration Voltage
        RegAddress = 138 '// 0x8A ; 
        ' This entry is 16-bit although its neighbours are 32-bit. So 134 + 4 = 138, and the next
        ' block starts at 138 + 2 = 140, not at 142.
        MCP39F511_Array(38).RegName = "CalibVolt"
        MCP39F511_Array(38).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(38).RegReadWrite = "R/W"
        MCP39F511_Array(38).RegDataType = "u16"
        MCP39F511_Array(38).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(38).RegFriendlyName = "Calibration Voltage"
        MCP39F511_Array(38).RowColor = Color.Beige

        '// Calibration Power Active
        RegAddress = 140 '// 0x8C ;
        MCP39F511_Array(39).RegName = "CalibPowAct"
        MCP39F511_Array(39).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(39).RegReadWrite = "R/W"
        MCP39F511_Array(39).RegDataType = "u32"
        MCP39F511_Array(39).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(39).RegFriendlyName = "Calibration Power Active"
        MCP39F511_Array(39).RowColor = Color.Beige

        '// Calibration Power Reactive
        RegAddress = 144 '// 0x90 ;
        MCP39F511_Array(40).RegName = "CalibPowReact"
        MCP39F511_Array(40).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(40).RegReadWrite = "R/W"
        MCP39F511_Array(40).RegDataType = "u32"
        MCP39F511_Array(40).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(40).RegFriendlyName = "Calibration Power Reactive"
        MCP39F511_Array(40).RowColor = Color.Beige

        '// Line Frequency Reference
        RegAddress = 148 '// 0x094 ;
        ' This 16-bit entry at 148 is followed by two reserved 32-bit slots at 150 and 154. The
        ' table then returns to a 16-bit entry at 158.
        MCP39F511_Array(41).RegName = "LineFreqRef"
        MCP39F511_Array(41).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(41).RegReadWrite = "R/W"
        MCP39F511_Array(41).RegDataType = "u16"
        MCP39F511_Array(41).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(41).RegFriendlyName = "Line Frequency Reference"
        MCP39F511_Array(41).RowColor = Color.Beige

        '// Reserved
        RegAddress = 150 '// 0x096 ;
        MCP39F511_Array(42).RegName = "Reserved5"
        MCP39F511_Array(42).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(42).RegReadWrite = "-"
        MCP39F511_Array(42).RegDataType = "u32"
        MCP39F511_Array(42).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(42).RegFriendlyName = "Reserved"
        MCP39F511_Array(42).RowColor = Color.Beige

        '// Reserved
        RegAddress = 154 '// 0x9A ; 
        MCP39F511_Array(43).RegName = "Reserved6"
        MCP39F511_Array(43).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(43).RegReadWrite = "-"
        MCP39F511_Array(43).RegDataType = "u32"
        MCP39F511_Array(43).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(43).RegFriendlyName = "Reserved"
        MCP39F511_Array(43).RowColor = Color.Beige

        '// Accumulation Interval Parameter
        RegAddress = 158 '// 0x9E ;
        MCP39F511_Array(44).RegName = "AccIntPar"
        MCP39F511_Array(44).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(44).RegReadWrite = "R/W"
        MCP39F511_Array(44).RegDataType = "u16"
        MCP39F511_Array(44).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(44).RegFriendlyName = "Accumulation Interval Parameter"
        MCP39F511_Array(44).RowColor = Color.Beige

        '// Voltage Sag Limit
        RegAddress = 160 '// 0xA0 ;
        ' The sag and surge limits are 16-bit, at 160 and 162. The overcurrent and overpower
        ' limits that follow are 32-bit, at 164 and 168, so after them the next address is 172.
        MCP39F511_Array(45).RegName = "VoltSagLimit"
        MCP39F511_Array(45).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(45).RegReadWrite = "R/W"
        MCP39F511_Array(45).RegDataType = "u16"
        MCP39F511_Array(45).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(45).RegFriendlyName = "Voltage Sag Limit"
        MCP39F511_Array(45).RowColor = Color.Beige

        '// Voltage Surge Limit
        RegAddress = 162 ' // 0xA2 ;
        MCP39F511_Array(46).RegName = "VoltSurgeLimit"
        MCP39F511_Array(46).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(46).RegReadWrite = "R/W"
        MCP39F511_Array(46).RegDataType = "u16"
        MCP39F511_Array(46).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(46).RegFriendlyName = "Voltage Surge Limit"
        MCP39F511_Array(46).RowColor = Color.Beige

        '// Overcurrent Limit
        RegAddress = 164 '// 0xA4 ;
        MCP39F511_Array(47).RegName = "OvrCurrLimit"
        MCP39F511_Array(47).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(47).RegReadWrite = "R/W"
        MCP39F511_Array(47).RegDataType = "u32"
        MCP39F511_Array(47).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(47).RegFriendlyName = "Overcurrent Limit"
        MCP39F511_Array(47).RowColor = Color.Beige

        '// Overpower Limit
        RegAddress = 168 '// 0xA8 ;
        MCP39F511_Array(48).RegName = "OvrPowLimit"
        MCP39F511_Array(48).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(48).RegReadWrite = "R/W"
        MCP39F511_Array(48).RegDataType = "u32"
        MCP39F511_Array(48).RegValue = "0x" + RegData64.ToString("X8")
        MCP39F511_Array(48).RegFriendlyName = "Overpower Limit"
        MCP39F511_Array(48).RowColor = Color.Beige

        '// Reserved
        RegAddress = 172 '// 0xAC ;
        ' This starts the LightCyan band: thirteen reserved 16-bit slots, indices 49 through 61,
        ' at addresses 172 through 196 in steps of 2. The count checks out as (196 − 172) / 2 + 1
        ' = 13.
        MCP39F511_Array(49).RegName = "Reserved7"
        MCP39F511_Array(49).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(49).RegReadWrite = "-"
        MCP39F511_Array(49).RegDataType = "u16"
        MCP39F511_Array(49).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(49).RegFriendlyName = "Reserved"
        MCP39F511_Array(49).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 174 '// 0xAE ;
        MCP39F511_Array(50).RegName = "Reserved8"
        MCP39F511_Array(50).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(50).RegReadWrite = "-"
        MCP39F511_Array(50).RegDataType = "u16"
        MCP39F511_Array(50).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(50).RegFriendlyName = "Reserved"
        MCP39F511_Array(50).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 176 '// 0xB0 ;
        MCP39F511_Array(51).RegName = "Reserved9"
        MCP39F511_Array(51).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(51).RegReadWrite = "-"
        MCP39F511_Array(51).RegDataType = "u16"
        MCP39F511_Array(51).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(51).RegFriendlyName = "Reserved"
        MCP39F511_Array(51).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 178 '// 0xB2 ;
        MCP39F511_Array(52).RegName = "Reserved10"
        MCP39F511_Array(52).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(52).RegReadWrite = "-"
        MCP39F511_Array(52).RegDataType = "u16"
        MCP39F511_Array(52).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(52).RegFriendlyName = "Reserved"
        MCP39F511_Array(52).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 180 '// 0xB4 ;
        MCP39F511_Array(53).RegName = "Reserved11"
        MCP39F511_Array(53).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(53).RegReadWrite = "-"
        MCP39F511_Array(53).RegDataType = "u16"
        MCP39F511_Array(53).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(53).RegFriendlyName = "Reserved"
        MCP39F511_Array(53).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 182 '// 0xB6 ;
        MCP39F511_Array(54).RegName = "Reserved12"
        MCP39F511_Array(54).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(54).RegReadWrite = "-"
        MCP39F511_Array(54).RegDataType = "u16"
        MCP39F511_Array(54).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(54).RegFriendlyName = "Reserved"
        MCP39F511_Array(54).RowColor = Color.LightCyan

        ' //Reserved
        RegAddress = 184 '// 0xB8 ;
        MCP39F511_Array(55).RegName = "Reserved13"
        MCP39F511_Array(55).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(55).RegReadWrite = "-"
        MCP39F511_Array(55).RegDataType = "u16"
        MCP39F511_Array(55).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(55).RegFriendlyName = "Reserved"
        MCP39F511_Array(55).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 186 '// 0xBA ;
        MCP39F511_Array(56).RegName = "Reserved14"
        MCP39F511_Array(56).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(56).RegReadWrite = "-"
        MCP39F511_Array(56).RegDataType = "u16"
        MCP39F511_Array(56).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(56).RegFriendlyName = "Reserved"
        MCP39F511_Array(56).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 188 '// 0xBC ;
        MCP39F511_Array(57).RegName = "Reserved15"
        MCP39F511_Array(57).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(57).RegReadWrite = "-"
        MCP39F511_Array(57).RegDataType = "u16"
        MCP39F511_Array(57).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(57).RegFriendlyName = "Reserved"
        MCP39F511_Array(57).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 190 '// 0xBE ;
        MCP39F511_Array(58).RegName = "Reserved16"
        MCP39F511_Array(58).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(58).RegReadWrite = "-"
        MCP39F511_Array(58).RegDataType = "u16"
        MCP39F511_Array(58).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(58).RegFriendlyName = "Reserved"
        MCP39F511_Array(58).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 192 '// 0xC0 ;
        MCP39F511_Array(59).RegName = "Reserved17"
        MCP39F511_Array(59).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(59).RegReadWrite = "-"
        MCP39F511_Array(59).RegDataType = "u16"
        MCP39F511_Array(59).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(59).RegFriendlyName = "Reserved"
        MCP39F511_Array(59).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 194 '// 0xC2 ;
        MCP39F511_Array(60).RegName = "Reserved18"
        MCP39F511_Array(60).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(60).RegReadWrite = "-"
        MCP39F511_Array(60).RegDataType = "u16"
        MCP39F511_Array(60).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(60).RegFriendlyName = "Reserved"
        MCP39F511_Array(60).RowColor = Color.LightCyan

        '// Reserved
        RegAddress = 196 '// 0xC4 ;
        MCP39F511_Array(61).RegName = "Reserved19"
        MCP39F511_Array(61).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(61).RegReadWrite = "-"
        MCP39F511_Array(61).RegDataType = "u16"
        MCP39F511_Array(61).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(61).RegFriendlyName = "Reserved"
        MCP39F511_Array(61).RowColor = Color.LightCyan

        'Temperature Compensation for Frequency
        RegAddress = 198 '// 0xC6 ;
        ' The LightPink band starts here, and R/W access resumes at 198 ("0x00C6"). Every entry
        ' from this index to the end is 16-bit, so the addresses step by 2 from here to 224.
        MCP39F511_Array(62).RegName = "TempCompForFreq"
        MCP39F511_Array(62).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(62).RegReadWrite = "R/W"
        MCP39F511_Array(62).RegDataType = "u16"
        MCP39F511_Array(62).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(62).RegFriendlyName = "Temperature Compensation for Frequency"
        MCP39F511_Array(62).RowColor = Color.LightPink

        '// Temperature Compensation for Current
        RegAddress = 200 '// 0xC8 ;
        MCP39F511_Array(63).RegName = "TempCompForCurr"
        MCP39F511_Array(63).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(63).RegReadWrite = "R/W"
        MCP39F511_Array(63).RegDataType = "u16"
        MCP39F511_Array(63).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(63).RegFriendlyName = "Temperature Compensation for Current"
        MCP39F511_Array(63).RowColor = Color.LightPink

        '// Temperature Compensation for Power
        RegAddress = 202 '// 0xCA ;
        MCP39F511_Array(64).RegName = "TempCompForPow"
        MCP39F511_Array(64).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(64).RegReadWrite = "R/W"
        MCP39F511_Array(64).RegDataType = "u16"
        MCP39F511_Array(64).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(64).RegFriendlyName = "Temperature Compensation for Power"
        MCP39F511_Array(64).RowColor = Color.LightPink

        '// Ambient Temperature Reference Voltage
        RegAddress = 204 '// 0xCC ;
        MCP39F511_Array(65).RegName = "AmbientTempRefVolt"
        MCP39F511_Array(65).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(65).RegReadWrite = "R/W"
        MCP39F511_Array(65).RegDataType = "u16"
        MCP39F511_Array(65).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(65).RegFriendlyName = "Ambient Temperature Reference Voltage"
        MCP39F511_Array(65).RowColor = Color.LightPink

        '// PWM Period
        RegAddress = 206 '// 0xCE ;
        MCP39F511_Array(66).RegName = "PwmPeriod"
        MCP39F511_Array(66).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(66).RegReadWrite = "R/W"
        MCP39F511_Array(66).RegDataType = "u16"
        MCP39F511_Array(66).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(66).RegFriendlyName = "PWM Period"
        MCP39F511_Array(66).RowColor = Color.LightPink

        '// PWM Duty Cycle
        RegAddress = 208 '// 0xD0 ;
        MCP39F511_Array(67).RegName = "PwmDutycycle"
        MCP39F511_Array(67).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(67).RegReadWrite = "R/W"
        MCP39F511_Array(67).RegDataType = "u16"
        MCP39F511_Array(67).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(67).RegFriendlyName = "PWM Duty Cycle"
        MCP39F511_Array(67).RowColor = Color.LightPink

        '// Reserved
        RegAddress = 210 '// 0xD2 ;
        ' This lone reserved slot in the LightPink band keeps the 2-byte step unbroken between the
        ' PWM entries and the MinMax pointers.
        MCP39F511_Array(68).RegName = "Reserved20"
        MCP39F511_Array(68).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(68).RegReadWrite = "-"
        MCP39F511_Array(68).RegDataType = "u16"
        MCP39F511_Array(68).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(68).RegFriendlyName = "Reserved"
        MCP39F511_Array(68).RowColor = Color.LightPink

        '// MinMax Pointer 1
        RegAddress = 212 '// 0xD4 ;
        ' The two MinMax pointers are ordinary 16-bit R/W entries at 212 and 214. In this table
        ' they carry only the same zero placeholder as every other entry.
        MCP39F511_Array(69).RegName = "MinMaxPnt1"
        MCP39F511_Array(69).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(69).RegReadWrite = "R/W"
        MCP39F511_Array(69).RegDataType = "u16"
        MCP39F511_Array(69).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(69).RegFriendlyName = "MinMax Pointer 1"
        MCP39F511_Array(69).RowColor = Color.LightPink

        '// MinMax Pointer 2
        RegAddress = 214 '// 0xD6 ;
        MCP39F511_Array(70).RegName = "MinMaxPnt2"
        MCP39F511_Array(70).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(70).RegReadWrite = "R/W"
        MCP39F511_Array(70).RegDataType = "u16"
        MCP39F511_Array(70).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(70).RegFriendlyName = "MinMax Pointer 2"
        MCP39F511_Array(70).RowColor = Color.LightPink

        '// Overtemperature Limit
        RegAddress = 216 '// 0xD8 ;
        MCP39F511_Array(71).RegName = "OvrTempLimit"
        MCP39F511_Array(71).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(71).RegReadWrite = "R/W"
        MCP39F511_Array(71).RegDataType = "u16"
        MCP39F511_Array(71).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(71).RegFriendlyName = "Overtemperature Limit"
        MCP39F511_Array(71).RowColor = Color.LightPink

        '// Reserved
        RegAddress = 218 '// 0xDA ;
        MCP39F511_Array(72).RegName = "Reserved21"
        MCP39F511_Array(72).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(72).RegReadWrite = "-"
        MCP39F511_Array(72).RegDataType = "u16"
        MCP39F511_Array(72).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(72).RegFriendlyName = "Reserved"
        MCP39F511_Array(72).RowColor = Color.LightPink


        '// Energy Control
        RegAddress = 220 '// 0xDC ;
        ' There is an extra blank line before this block, but the sequence carries on unchanged:
        ' 218 + 2 = 220.
        MCP39F511_Array(73).RegName = "EnergyCtrl"
        MCP39F511_Array(73).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(73).RegReadWrite = "R/W"
        MCP39F511_Array(73).RegDataType = "u16"
        MCP39F511_Array(73).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(73).RegFriendlyName = "Energy Control"
        MCP39F511_Array(73).RowColor = Color.LightPink

        '// PWM Control
        RegAddress = 222 '// 0xDE ;
        MCP39F511_Array(74).RegName = "PwmCtrl"
        MCP39F511_Array(74).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(74).RegReadWrite = "R/W"
        MCP39F511_Array(74).RegDataType = "u16"
        MCP39F511_Array(74).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(74).RegFriendlyName = "PWM Control"
        MCP39F511_Array(74).RowColor = Color.LightPink


        ' //No Load Threshold
        RegAddress = 224 '// 0xE0 ;
        ' This is the final entry. It fills index 75, the upper bound set by ReDim, at address 224
        ' ("0x00E0"). A new register after this one would need both a larger bound and the address
        ' 226.
        MCP39F511_Array(75).RegName = "NoLoadThr"
        MCP39F511_Array(75).RegAddress = "0x" + RegAddress.ToString("X4")
        MCP39F511_Array(75).RegReadWrite = "R/W"
        MCP39F511_Array(75).RegDataType = "u16"
        MCP39F511_Array(75).RegValue = "0x" + RegData64.ToString("X4")
        MCP39F511_Array(75).RegFriendlyName = "No Load Threshold"
        MCP39F511_Array(75).RowColor = Color.LightPink

        ' True is the only result this function can return, so callers cannot tell from it whether
        ' anything in the table differs from the fixed definitions above.
        Return True

    End Function

#End Region

#End Region


End Class
