' Declares completion-handler signatures for an asynchronous web service client, then repeats the
' same five names in a second namespace. Each delegate pairs the sender with an operation-specific
' arguments type, and because the unqualified arguments name resolves within the enclosing
' namespace first, each set binds to the types of its own namespace.
Namespace br.com.etransparencia.nfe

    ''' <summary>
    ''' Cancellation of an electronic note; this delegate and its counterpart in the other namespace
    ''' are distinct types that cannot be assigned to one another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CANCELANOTAELETRONICACompletedEventHandler(ByVal sender As Object, ByVal e As CANCELANOTAELETRONICACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CONSULTANOTASPROTOCOLOCompletedEventHandler(ByVal sender As Object, ByVal e As CONSULTANOTASPROTOCOLOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CONSULTAPROTOCOLOCompletedEventHandler(ByVal sender As Object, ByVal e As CONSULTAPROTOCOLOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub PROCESSARPSCompletedEventHandler(ByVal sender As Object, ByVal e As PROCESSARPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub VERFICARPSCompletedEventHandler(ByVal sender As Object, ByVal e As VERFICARPSCompletedEventArgs)

End Namespace

Namespace br.com.etransparencia.nfehomologacao

    ''' <summary>
    ''' Same signature as the first namespace's cancellation delegate, yet a delegate instance
    ''' created for one cannot be passed where the other is expected; code switching between the
    ''' namespaces must create the delegate again from the method.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CANCELANOTAELETRONICACompletedEventHandler(ByVal sender As Object, ByVal e As CANCELANOTAELETRONICACompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CONSULTANOTASPROTOCOLOCompletedEventHandler(ByVal sender As Object, ByVal e As CONSULTANOTASPROTOCOLOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub CONSULTAPROTOCOLOCompletedEventHandler(ByVal sender As Object, ByVal e As CONSULTAPROTOCOLOCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub PROCESSARPSCompletedEventHandler(ByVal sender As Object, ByVal e As PROCESSARPSCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3056.0")>
    Public Delegate Sub VERFICARPSCompletedEventHandler(ByVal sender As Object, ByVal e As VERFICARPSCompletedEventArgs)

End Namespace
