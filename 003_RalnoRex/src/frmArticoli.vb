' Declares part of a designer-generated Windows Forms form: its component container, a Long field,
' and a label and a button whose events handlers can catch through WithEvents.
Imports SF20_NET
Imports System.Drawing.Imaging
Imports ZXing
Imports System.Windows.Forms
Imports System.Math
Imports System.Threading
Imports System.Xml.Serialization

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArticoli
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer







    Private id_foto As Long
    Friend WithEvents Label15 As Label
    Friend WithEvents btnImportZentador As Button

End Class
