' Stand-in for Microsoft.WindowsCE.Forms (.NET Compact Framework): the soft input panel, which this
' platform does not have; it keeps its state and lists a single "Keyboard" input method.
Imports System.ComponentModel

Namespace Microsoft.WindowsCE.Forms
    Public Class InputMethod
        Private ReadOnly ad As String
        Friend Sub New(ByVal ad As String)
            Me.ad = ad
        End Sub
        Public ReadOnly Property Name() As String
            Get
                Return ad
            End Get
        End Property
    End Class

    Public Class InputPanel
        Inherits Component
        Public Property Enabled As Boolean
        Public ReadOnly Property InputMethods As New List(Of InputMethod) From {New InputMethod("Keyboard")}
        Public Property CurrentInputMethod As InputMethod

        Public Sub New(ByVal kapsayici As IContainer)
            CurrentInputMethod = InputMethods(0)
            If kapsayici IsNot Nothing Then kapsayici.Add(Me)
        End Sub
    End Class
End Namespace
