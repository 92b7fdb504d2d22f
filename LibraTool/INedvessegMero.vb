''' <summary>
''' Contract for a port-driven source: start it on a named port (1200 baud by default), receive each
''' MeresErkezett result, then call Leallitas.
''' </summary>
Public Interface INedvessegMero
    Event MeresErkezett(eredmeny As NedvessegEredmeny)
    Sub Inditas(portNev As String, Optional baudRate As Integer = 1200)
    Sub Leallitas()
End Interface
