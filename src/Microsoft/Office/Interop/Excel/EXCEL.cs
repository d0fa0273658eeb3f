using System.Collections;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Microsoft.Office.Interop.Excel
{
    /// <summary>
    /// These are embedded COM type stubs. The Guid and the DispId values must match the Excel type
    /// library, or calls will reach the wrong member or fail. Members of the dispatch interfaces
    /// are bound by DispId, so a stub may list only the members this program uses; Workbooks is a
    /// dual interface, called by vtable slot, so its gap stands for the members before Add.
    /// </summary>
    [DefaultMember("_Default")]
    [Guid("000208DB-0000-0000-C000-000000000046")]
    [ComImport]
    [TypeIdentifier]
    public interface Workbooks : IEnumerable
    {
            void _VtblGap1_3();

            /// <summary>
            /// LCIDConversion(1) makes the runtime add a locale ID as the second unmanaged
            /// argument, after Template. Passing it by hand as well would shift the arguments.
            /// </summary>
            [LCIDConversion(1)]
            [DispId(181)]
            [return: MarshalAs(UnmanagedType.Interface)]
            Workbook Add([In][Optional][MarshalAs(UnmanagedType.Struct)] object Template);
    }

    //
    // Summary:
    //     Contains the font attributes (font name, font size, color, and so on) for a
    //     character run. Read/write.
    [Guid("0002084D-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [ComImport]
    public interface Font
    {
    // Summary:
    //     Represents the font name (a String).
    object Name
    {
        // The getter and setter share one dispatch ID. Changing one without the other splits the
        // Name property.
        [DispId(110)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [return: MarshalAs(UnmanagedType.Struct)]
        get;
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [DispId(110)]
        [param: In]
        [param: MarshalAs(UnmanagedType.Struct)]
        set;
    }

    // Summary:
    //     Returns or sets the size of the font, in points.
    object Size
    {
        [DispId(104)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [return: MarshalAs(UnmanagedType.Struct)]
        get;
        [DispId(104)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [param: In]
        [param: MarshalAs(UnmanagedType.Struct)]
        set;
    }
    }

    // Summary:
    //     Contains the interior attributes (color, pattern, and so on) for an object.
    //     Read-only.
    [Guid("00020870-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Interior
    {
        // Summary:
        //     Returns or sets the interior color of an object. Read/write.
        object Color
        {
            [DispId(99)]
            [MethodImpl(MethodImplOptions.PreserveSig)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            [DispId(99)]
            [MethodImpl(MethodImplOptions.PreserveSig)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }
    }

    // Summary:
    //     Represents a cell, a row, a column, a selection of cells containing one or
    //     more contiguous blocks of cells, or a 3-D range.
    [Guid("00020846-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Range : IEnumerable
    {
    // Summary:
    //     Returns or sets the width of all columns in the specified range.
    object ColumnWidth
    {
        // ColumnWidth is passed as a Variant, so any numeric boxed value is accepted here. Excel
        // does its own range checking.
        [DispId(242)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [return: MarshalAs(UnmanagedType.Struct)]
        get;
        [DispId(242)]
        [param: In]
        [param: MarshalAs(UnmanagedType.Struct)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        set;
    }
    //
    // Summary:
    //     Returns or sets a Variant value that represents the value of the cell. Read/write.
    [IndexerName("_Default")]
    object this[[In][Optional][MarshalAs(UnmanagedType.Struct)] object RowIndex, [In][Optional][MarshalAs(UnmanagedType.Struct)] object ColumnIndex] { [DispId(0)] [return: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.PreserveSig)] get; [DispId(0)] [param: In][param: Optional][param: MarshalAs(UnmanagedType.Struct)] [MethodImpl(MethodImplOptions.PreserveSig)] set; }

    // Summary:
    //     Returns a Font object that represents the font of the specified object.
    //     Read-only.
    Font Font
    {
        // Font and Interior are only getters. Styling is done through the properties of the
        // returned object, not by assigning a new one.
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [DispId(146)]
        [return: MarshalAs(UnmanagedType.Interface)]
        get;
    }

    //
    // Summary:
    //     Returns an Interior object that represents the interior of a range of cells.
    //     Read-only.
    Interior Interior
    {
        [DispId(129)]
        [MethodImpl(MethodImplOptions.PreserveSig)]
        [return: MarshalAs(UnmanagedType.Interface)]
        get;
    }
    }

    // Summary:
    //     Represents the entire Excel application.
    [Guid("000208D5-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Application
    {
        // Summary:
        //     Determines whether the application is visible. Read/write.
        bool Visible
        {
            [DispId(558)]
            get;
            [DispId(558)]
            [param: In]
            set;
        }

        // Summary:
        //     Returns a Workbooks collection that represents all the open workbooks. Read-only.
        Workbooks Workbooks
        {
            [DispId(572)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }

    // Summary:
    //     Represents a Microsoft Excel workbook.
    [Guid("000208DA-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Workbook
    {
        // Summary:
        //     Returns a Sheets collection that represents all the worksheets in the workbook.
        //     Read-only.
        Sheets Worksheets
        {
            [DispId(494)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }

    // Summary:
    //     A collection of all the sheets in the specified or active workbook.
    [Guid("000208D7-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Sheets : IEnumerable
    {
        // Summary:
        //     Returns a single sheet from the collection, by its index (from 1) or name.
        [IndexerName("_Default")]
        object this[[In][MarshalAs(UnmanagedType.Struct)] object Index] { [DispId(0)] [return: MarshalAs(UnmanagedType.IDispatch)] get; }
    }

    // Summary:
    //     Represents a worksheet.
    [Guid("000208D8-0000-0000-C000-000000000046")]
    [TypeIdentifier]
    [ComImport]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Worksheet
    {
        // Summary:
        //     Returns a Range object that represents all the cells on the worksheet. Read-only.
        Range Cells
        {
            [DispId(238)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
    }
}
