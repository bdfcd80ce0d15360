namespace WindowsInstaller {
    using System;
    using System.Diagnostics.CodeAnalysis;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Unicode layout of the Win32 FILETIME: a 64-bit count of 100 ns ticks split into two 32-bit
    /// halves, low part first.
    /// </summary>
    [StructLayout(LayoutKind.Sequential, CharSet=CharSet.Unicode)]
    internal struct FILETIME
    {
        /// <summary>
        /// Combine as ((ulong)HighDateTime &lt;&lt; 32) | LowDateTime.
        /// </summary>
        public uint LowDateTime;
        public uint HighDateTime;
    }

    /// <summary>
    /// Specifies option when advertising. For more information about the options for advertising, see 
    /// the Windows Installer <see href="http://msdn2.microsoft.com/en-us/library/aa368433.aspx">MsiAdvertiseProduct</see> function documentation.
    /// </summary>
    internal enum MsiAdvertismentOptions : uint
    {
        /// <summary>
        /// Default invocation. No options are set.
        /// </summary>
        None = 0x0,

        /// <summary>
        /// Advertise the instance transform.
        /// </summary>
        Instance = 0x1
    }

    /// <summary>
    /// Specifies whether a requested assembly is .NET or Win32.
    /// </summary>
    internal enum MsiAssemblyInfo : uint
    {
        /// <summary>
        /// The specified component is a .NET assembly.
        /// </summary>
        NetAssembly,

        /// <summary>
        /// The specified component is a Win32 assembly.
        /// </summary>
        Win32Assembly
    }

    /// <summary>
    /// Indicates whether column names or column types are requested.
    /// </summary>
    internal enum MsiColInfoType : int
    {
        /// <summary>
        /// Column names are returned.
        /// </summary>
        Names,

        /// <summary>
        /// Column types are returned.
        /// </summary>
        Types,
    }

    /// <summary>
    /// Conditional statement evaluation values.
    /// </summary>
    internal enum MsiCondition : int
    {
        /// <summary>
        /// Conditional statement evaluates to <see langword="false"/>.
        /// </summary>
        False,

        /// <summary>
        /// Conditional statement evaluates to <see langword="true"/>.
        /// </summary>
        True,

        /// <summary>
        /// No data is contained in the <c>Condition</c> column, or no action data is given.
        /// </summary>
        None,

        /// <summary>
        /// Illegal use of conditional operators.
        /// </summary>
        Error,
    }

    /// <summary>
    /// Set of attributes for Windows Installer dialog boxes that configure appearance and behavior.
    /// </summary>
    [Flags]
    [SuppressMessage("Microsoft.Naming", "CA1714:FlagsEnumsShouldHavePluralNames", Justification = "These look appropriate as the allow multiple to be specified.")]
    [SuppressMessage("Microsoft.Usage", "CA2217:DoNotMarkEnumsWithFlags", Justification = "Default constructed FlagAttributes doesn't make sense as None == 0.")]
    internal enum MsiControlAttribute : int
    {
        /// <summary>
        /// Control will be visible.  This flag should not be set if the control has been selected as a dialog's Cancel button.
        /// </summary>
        Visible           = 0x00000001,

        /// <summary>
        /// Control will be enabled.
        /// </summary>
        Enabled           = 0x00000002,

        /// <summary>
        /// Control will have a sunken, three-dimensional appearance.
        /// </summary>
        Sunken            = 0x00000004,

        /// <summary>
        /// Control's text will be retrieved from the Control table's Text column according to predefined indirection rules.
        /// (When indirection is used and the Control table's Text column has no value, the control's Property table value will be
        /// used instead.)
        /// </summary>
        Indirect          = 0x00000008,

        /// <summary>
        /// Control's associated property will contain an integer.
        /// </summary>
        Integer           = 0x00000010,

        /// <summary>
        /// Control's text will be read from right to left; intended for Hebrew or Arabic-language control text.
        /// </summary>
        RTLRO             = 0x00000020,

        /// <summary>
        /// Control's text will be be right-aligned; intended for Hebrew or Arabic-language control text.
        /// </summary>
        RightAligned      = 0x00000040,

        /// <summary>
        /// Control will have left-hand scrollbar.
        /// </summary>
        LeftScroll        = 0x00000080,

        /// <summary>
        /// Mask value for retrieving the BiDi Text attributes <c>RTLRO</c>, <c>RightAligned</c> and <c>LeftScroll</c>.
        /// </summary>
        BiDi = RTLRO | RightAligned | LeftScroll,

        /// <summary>
        /// Control will be transparent (not drawn).
        /// </summary>
        Transparent       = 0x00010000,

        /// <summary>
        /// Control's text will not have the Windows accelerator prefix character &amp; interpreted (not underlined).
        /// </summary>
        NoPrefix          = 0x00020000,

        /// <summary>
        /// Control's text will not be wrapped.
        /// </summary>
        NoWrap            = 0x00040000,

        /// <summary>
        /// Control's value will contain a formatted size string ({#bytes[KB|MB|GB]}).
        /// </summary>
        FormatSize        = 0x00080000,

        /// <summary>
        /// Control's text will be taken from the user's language and not the Installer's language.
        /// </summary>
        UsersLanguage     = 0x00100000,

        /// <summary>
        /// Control will be multi-line.
        /// </summary>
        MultiLine = 0x00010000,

        /// <summary>
        /// Control's text will be an asterisk (*) for each character.
        /// </summary>
        PasswordInput     = 0x00200000,
        /// <summary>
        /// Progress bar style; shares the value of <c>MultiLine</c>.
        /// </summary>
        Progress95 = MultiLine,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is removable.
        /// </summary>
        RemovableVolume   = 0x00010000,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is fixed.
        /// </summary>
        FixedVolume       = 0x00020000,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is remote.
        /// </summary>
        RemoteVolume      = 0x00040000,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is CD-ROM.
        /// </summary>
        CDRomVolume       = 0x00080000,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is RAM disk.
        /// </summary>
        RAMDiskVolume     = 0x00100000,

        /// <summary>
        /// Description text for <c>DriveList</c> control when listing a volume whose type is floppy.
        /// </summary>
        FloppyVolume      = 0x00200000,

        /// <summary>
        /// Optional drive cost information will be included in <c>DriveList</c> or <c>VolumeCostList</c> control display when showing the volumes and their sizes.
        /// </summary>
        ShowRollbackCost  = 0x00400000,

        /// <summary>
        /// Items added to <c>ListBox</c> and <c>ComboBox</c> controls will be sorted.
        /// </summary>
        Sorted            = 0x00010000,

        /// <summary>
        /// The <c>ComboBox</c> will be a non-editable pop-up list, rather than a static or editable control.
        /// </summary>
        ComboList         = 0x00020000,

        /// <summary>
        /// The <c>Icon</c> or <c>Bitmap</c> will be stored as a handle to the image instead of a string.
        /// </summary>
        ImageHandle       = 0x00010000,

        /// <summary>
        /// The <c>PushButton</c> control will have the appearance of a toggle button.
        /// </summary>
        PushLike          = 0x00020000,

        /// <summary>
        /// Control will contain a bitmap.
        /// </summary>
        Bitmap            = 0x00040000,

        /// <summary>
        /// Control will contain an icon file or <c>Icon</c> table reference.
        /// </summary>
        Icon              = 0x00080000,

        /// <summary>
        /// Control will be a fixed size.
        /// </summary>
        FixedSize         = 0x00100000,

        /// <summary>
        /// The <c>Icon</c> will be 16x16 pixels.
        /// </summary>
        IconSize16        = 0x00200000,

        /// <summary>
        /// The <c>Icon</c> will be 32x32 pixels.
        /// </summary>
        IconSize32        = 0x00400000,

        /// <summary>
        /// The <c>Icon</c> will be 48x48 pixels.
        /// </summary>
        IconSize48        = 0x00600000,

        /// <summary>
        /// Control will have a thin black border.
        /// </summary>
        HasBorder         = 0x01000000,
    }

    /// <summary>
    /// The cost tree to walk to gather parent and child costs.
    /// </summary>
    /// <see href="http://msdn2.microsoft.com/en-us/library/aa370973.aspx">MsiGetFeatureCost Function</see>
    internal enum MsiCostTree : int
    {
        /// <summary>
        /// Features costs only for the feature specified
        /// </summary>
        SelfOnly,

        /// <summary>
        /// Cost for the children of the specified feature.
        /// </summary>
        Children,

        /// <summary>
        /// Cost for the parents of the specified feature.
        /// </summary>
        Parents,

        /// <summary>
        /// Reserved - do not use.
        /// </summary>
        Reserved
    }
}
