Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports TDataGridView = System.Windows.Forms.DataGridView
Imports DocumentFormat.OpenXml

''' <summary>
''' Declares no members; nothing from the imported OpenXml namespaces is used.
''' </summary>
Public Class cls_xlsx


End Class
