''' <summary>Values shared while ColorTool builds its colour ramps.</summary>
Public Module mxdVariables
    ''' <summary>Set by each CreateRamp call: True when the ramp could be built.</summary>
    Public Created As Boolean
End Module
