' Stand-in for Excel, Office, Word and the VSTO runtime: placeholder until the surface is declared.
Namespace Microsoft.Office.Interop.Excel
End Namespace
