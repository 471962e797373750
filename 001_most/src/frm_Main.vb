Imports System.ComponentModel
Imports System.Security.Cryptography
Imports most.clGlobalTerkep
Imports most.clSQL_DB
Imports most.EladottForgalomLista

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frm_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field is declared without WithEvents, so no Handles clause can attach to it, and its
    ''' events need AddHandler. It is not part of the designer-created control list below.
    ''' </summary>
    Private ttMostAi As ToolTip

    Public tsmnuAktualisFomenu As ToolStripMenuItem    ' ez alapján lehet tudni a ToolStrip1 return rutinjában, hogy melyik app ág volt a fő oldalon visszatéréskor

#Disable Warning BC42105, BC42106
    Private fD_teszt As frm_X_Dolgozom
#Enable Warning BC42105, BC42106
#Disable Warning BC42105, BC42106
#Enable Warning BC42105, BC42106
    ''' <summary>
    ''' This field is not WithEvents either, so events of the form held here have to be wired with
    ''' AddHandler.
    ''' </summary>
    Private fS As frm_X_Dolgozom

    ''' <summary>
    ''' In the designer pattern this container collects the non-visual components created with it,
    ''' such as timers, tool tips, image lists and tray icons. Disposing the container together with
    ''' the form releases them in one step.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
