' Stand-in for the VB6 migration runtime (VBLibrary): the VB6 constants the program names.
Namespace VBLibrary

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        Transparent = 0
        vbOpaque = 1
    End Enum

    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
        FixedSingle = 1
        vb6FixedSingle = 1
        vbSolid = 1
    End Enum

    Public Enum VB6AppearanceConstants
        vbFlat = 0
        vb3D = 1
    End Enum

    Namespace VBRUN
        ''' <summary>
        ''' VB6 also has vbAlignLeft and vbAlignRight, which this stub lacks.
        ''' </summary>
        Public Enum AlignConstants
            vbAlignNone = 0
            vbAlignTop = 1
            vbAlignBottom = 2
        End Enum

        Public Enum CheckBoxConstants
            vbUnchecked = 0
            vbChecked = 1
            vbGrayed = 2
        End Enum

        Public Enum ComboBoxConstants
            vbComboDropdown = 0
            vbComboSimple = 1
            vbComboDropdownList = 2
        End Enum

        Public Enum FormBorderStyleConstants
            vbBSNone = 0
            vbFixedSingle = 1
            FixedSingle = 1
            vbSizable = 2
            vbFixedDialog = 3
        End Enum

        ''' <summary>
        ''' Only two of VB6's pointer values exist here; VB6 defines many more, such as vbArrow and
        ''' vbIbeam.
        ''' </summary>
        Public Enum MousePointerConstants
            vbDefault = 0
            vbHourglass = 11
        End Enum
    End Namespace

    Namespace MSMask
        Public Enum ClipModeConstants
            mskIncludeLiterals = 0
            mskExcludeLiterals = 1
            ExcludeLiterals = 1
            mskExcludePromptAndLiterals = 2
        End Enum
    End Namespace

    ''' <summary>Module names the program imports; they carry no members it uses.</summary>
    Public Module VB6Constants
    End Module

    Public Module VB6Helper
    End Module

    Public Module VB6
        Public Const vbNullString As String = ""
    End Module

End Namespace
