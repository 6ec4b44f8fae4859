Module TPF_VariablesGraph

    'Indices of VAR_DataPoints sets
    Enum numDatapoints
        PorosityPermeability = 96
        PressSensors = 114
    End Enum

End Module
