' Lists the three quarter-turn rotation amounts: 90, 180 and 270.
Namespace Graphics

    Public Enum RotateAmount
        Rotate_90
        Rotate_180
        Rotate_270
    End Enum

End Namespace
