' Stand-in for the company's supplier picker frm仕入選択.mfrm仕入選択 (table SIIRE); the form itself is frm選択共通.
Namespace frm仕入選択

    Public Class mfrm仕入選択
        Inherits frm選択共通.mfrm選択共通

        Public mint仕入先選択 As Integer        ' // 単数選択:1 複数選択:11 複数(TXT):10（常に複数）
        Public mintSiire_Max As Integer
        Public mintSiire_S As Integer
        Public mintSiire_E As Integer
        Public mudtSiire_SET() As udt選択 = {}

        Public Sub New()
            MyBase.New("SIIRE")
        End Sub

        Protected Overrides Function fnc前回選択(ByRef intS As Integer, ByRef intE As Integer) As List(Of Integer)
            intS = mintSiire_S
            intE = mintSiire_E
            Return fnc選択コード(mudtSiire_SET, mintSiire_Max)
        End Function

        Protected Overrides Sub sub選択設定(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean)
            mudtSiire_SET = fnc選択作成(intCd, strNM, blnSEL)
            mintSiire_Max = intCd.Length
        End Sub

    End Class

End Namespace
