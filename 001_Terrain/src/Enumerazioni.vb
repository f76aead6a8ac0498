''' <summary>
''' Ways TriangleMesh.Draw shows a mesh.
''' </summary>
Module Enumerazioni
    Public Enum Modi_di_Visione
        Output_Wire_frame = 0
        Output_Flat_Display = 1
        Output_Flat_Display_2 = 2
        Output_Shading_Immages = 3
        Output_Shading_Immages_2 = 4
    End Enum
End Module
