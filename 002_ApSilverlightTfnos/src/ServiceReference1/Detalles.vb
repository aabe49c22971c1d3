Option Strict On
Option Explicit On

Namespace ApSilverlightTfnos.ServiceReference1

    ''' <summary>
    ''' One entry of the list that ObtenerTfnos returns.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")> _
    Partial Public Class Detalles
    End Class

End Namespace
