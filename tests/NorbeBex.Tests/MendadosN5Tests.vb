Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>Los caminos que N5 unió o enmendó (la factura de una cita de MyConsulta: ArranqueTests).</summary>
Public Class MendadosN5Tests
End Class
