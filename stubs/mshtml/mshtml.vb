' Stand-in for Microsoft's HTML object library interop (mshtml), the DOM of Internet Explorer's
' engine. No package serves it and there is no COM on this machine, so only the members that
' Form4's keyword search calls are declared here. The browser's document hands them in; Mono's
' WebBrowser has no engine, so nothing implements them here.
Namespace mshtml

    Public Interface IHTMLDocument2
        ReadOnly Property body As Object
    End Interface

    Public Interface IHTMLBodyElement
        Function createTextRange() As IHTMLTxtRange
    End Interface

    Public Interface IHTMLTxtRange
        Function findText(text As String, count As Integer, flags As Integer) As Boolean
        Function getBookmark() As String
        Function moveToBookmark(bookmark As String) As Boolean
        Function execCommand(cmdID As String, showUI As Boolean, value As Object) As Boolean
        Sub scrollIntoView(start As Boolean)
        Sub collapse(start As Boolean)
    End Interface

End Namespace
