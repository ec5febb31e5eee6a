' Stand-in for the company's season picker frm季節選択.mfrm季節選択 (table KISETU); the form itself is frm選択共通.
Namespace frm季節選択

    Public Class mfrm季節選択
        Inherits frm選択共通.mfrm選択共通

        Public mint季節選択 As Integer        ' // 単数選択:1 複数選択:11 複数(TXT):10（常に複数）
        Public mintKisetu_Max As Integer
        Public mintKisetu_S As Integer
        Public mintKisetu_E As Integer
        Public mudtKISETU_SET() As udt選択 = {}

        Public Sub New()
            MyBase.New("KISETU")
        End Sub

        Protected Overrides Function fnc前回選択(ByRef intS As Integer, ByRef intE As Integer) As List(Of Integer)
            intS = mintKisetu_S
            intE = mintKisetu_E
            Return fnc選択コード(mudtKISETU_SET, mintKisetu_Max)
        End Function

        Protected Overrides Sub sub選択設定(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean)
            mudtKISETU_SET = fnc選択作成(intCd, strNM, blnSEL)
            mintKisetu_Max = intCd.Length
        End Sub

    End Class

End Namespace
