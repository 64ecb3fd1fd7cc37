' Stand-in for ComponentOne C1Report (namespace C1.C1Report). RACPro only imports the namespace
' (frmStudy.vb: "Imports c1.C1Report") and uses none of its types, so this file only makes the
' namespace exist: VB needs a public type in it for the Imports to resolve.
Option Strict On

Namespace C1.C1Report

    ''' <summary>The report component; nothing in RACPro uses it.</summary>
    Public NotInheritable Class C1Report
        Private Sub New()
        End Sub
    End Class

End Namespace
