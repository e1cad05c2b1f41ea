' Keeps Form8's window state: a Form1 reference, an error counter starting at 10, parity and stop
' settings, dial offsets and radii, the mouse's distance and bearing from the dial centre, and a
' PowerPacks shape container. The constructor builds the designer controls, and Dispose releases
' them.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form8
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Dim frmForm1 As Form1          'Form1に対する参照
    Private intERRcount As Integer = 10
    Private str1 As String
    Private int3NOPARITY As Integer
    Private int3STOP As Integer
    Dim X As Single = 10 '=(GROUPBOX4のLeft) - (OvalShape1のLeft)
    Dim Y As Single = 35 '(GroupBox4のTop) = (OvalShape1のTop) 

    Dim X1, Y1, X2, Y2, X3, Y3 As Single
    '円の内部に書かれた文字がはみ出ないための工夫 20毎にMrは1上がる
    Dim r2 As Single = 110
    Dim r3 As Single = 125
    Dim r4 As Single = 0
    Dim r5 As Single = 120
    Dim r6 As Single = -30
    Dim r7 As Single = 115
    Dim r8 As Single = 109

    Dim degree As Double '角度
    Dim radian As Double 'ラジアン
    Dim Mr As Double 'ダイヤル中心からマウスまでの距離
    Dim Md As Single 'マウスの方位（度、上が0で時計回り）
    Dim MRX As Integer 'ダイヤル中心からマウスまでのX
    Dim MRY As Integer 'ダイヤル中心からマウスまでのY

    Dim canvas As New Microsoft.VisualBasic.PowerPacks.ShapeContainer

    ''' <summary>
    ''' The form's controls exist only after InitializeComponent has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Form dispose itself even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
