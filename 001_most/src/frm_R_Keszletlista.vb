' Partial designer half of a Windows Forms form: the constructor builds the controls, and Dispose
' frees the component container before the base form is disposed.
Imports System.Data.SqlClient
Imports most.cFomenu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_R_Keszlet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim cW As String = ""
    Dim cSQL As String = ""
    Dim lSet_sql_chk_lejaratiDatumKezelese As Boolean = False

    Public lLoaded As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if freeing the components throws.
        Try
            ' The components container stays Nothing when the designer adds no components, so it
            ' is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
