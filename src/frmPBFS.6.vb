Imports System.Drawing.Printing
Imports Microsoft.WindowsAPICodePack
Imports Microsoft.WindowsAPICodePack.Shell
Imports CodeVendor.Controls
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports System.Net.Http
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPBFS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    'For checkBox disable while performing operation

End Class
