' Stand-in for the host program's page library (LMHypPageWrp10): a page object that keeps its web
' extension.
Namespace LMHypPageWrp10

    Public Interface ILMPage
        Sub SetWebExtension(ByVal ext As String)
    End Interface

    Public Class CLMPage
        Inherits LMHypKernelWrp10.CLMObject
        Implements ILMPage

        Public WebExtension As String = ".html"

        Public Sub New(ByVal kernel As LMHypKernelWrp10.CLMKernel, ByVal name As String)
            MyBase.New(kernel, name)
        End Sub

        Public Sub SetWebExtension(ByVal ext As String) Implements ILMPage.SetWebExtension
            WebExtension = ext
        End Sub
    End Class

End Namespace
