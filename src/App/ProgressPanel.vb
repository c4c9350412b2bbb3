' Builds a progress panel that shows a message above a bar running from zero to a given end value.
Option Strict On
Option Explicit On

Imports TGPResources.TitaniumResources.BusObj.Forms
Imports TGPResources.TitaniumResources
Imports System.Security.Cryptography

Namespace App
Friend Class ProgressPanel

  Friend Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub

  Friend Sub New(ByVal message As String, ByVal startVal As Integer, ByVal endVal As Integer)
    Me.New()
    ' Clamps the start into 0..endVal before it becomes the bar value, e.g. start 12 with end 10
    ' gives 10, and start -3 gives 0.
    If (startVal > endVal) Then startVal = endVal
    If (startVal < 0) Then startVal = 0
    Me.Label1.Text = message
    Me.ProgressBar1.Minimum = 0
    Me.ProgressBar1.Maximum = endVal
    Me.ProgressBar1.Value = startVal

  End Sub

End Class
End Namespace
