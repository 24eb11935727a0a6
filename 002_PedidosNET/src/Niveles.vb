''' <summary>
''' Levels of the user hierarchy, compared with Nv_id to choose query filters.
''' </summary>
Public Enum Niveles
    NvGerencia = 1
    NvDistribuidor = 2
    NvLiderasGrupo = 3
End Enum
