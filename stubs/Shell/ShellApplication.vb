' Stand-in for the Windows shell object "Shell.Application" (Shell32), which ZG_Module makes with
' CreateObject("Shell.Application"); Mono's CreateObject makes the class whose ProgId fits.
' src/ calls no member on it (ZG_Module only keeps it in shObj), so it has none.
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("Shell.Application")>
Public Class ShellApplication
End Class
