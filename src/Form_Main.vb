' Partial Windows Forms window class whose shown part only declares private per-form state: six
' Double values, two groups of five Strings, and the designer's component container.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Class-level Dim makes these private; each Double starts at 0, and ACalc alone has no
    ''' matching VType or VComment field.
    ''' </summary>
    Dim RCalc As Double
    Dim KCalc As Double
    Dim LSCalc As Double
    Dim CCalc As Double
    Dim PCalc As Double
    Dim ACalc As Double

    ''' <summary>
    ''' These Strings start as Nothing until assigned.
    ''' </summary>
    Dim RVType As String
    Dim KVType As String
    Dim LSVType As String
    Dim CVType As String
    Dim PVType As String

    Dim RVComment As String
    Dim KVComment As String
    Dim LSVComment As String
    Dim CVComment As String
    Dim PVComment As String

#Region " Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#End Region
End Class
