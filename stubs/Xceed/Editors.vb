' Stand-in for the Xceed Editors controls: a plain WinForms button and the licence key holder.
Namespace Editors

    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

    Public Class WinButton
        Inherits Button
    End Class

End Namespace
