' Stand-in for the company's maker picker frmメーカー選択.mfrmメーカー選択 (table MAKER); the form itself is frm選択共通.
Namespace frmメーカー選択

    Public Class mfrmメーカー選択
        Inherits frm選択共通.mfrm選択共通

        Public mintメーカー選択 As Integer        ' // 単数選択:1 複数選択:11 複数(TXT):10（常に複数）
        Public mintmaker_Max As Integer
        Public mintmaker_S As Integer
        Public mintmaker_E As Integer
        Public mudtmaker_SET() As udt選択 = {}

        Public Sub New()
            MyBase.New("MAKER")
        End Sub

        Protected Overrides Function fnc前回選択(ByRef intS As Integer, ByRef intE As Integer) As List(Of Integer)
            intS = mintmaker_S
            intE = mintmaker_E
            Return fnc選択コード(mudtmaker_SET, mintmaker_Max)
        End Function

        Protected Overrides Sub sub選択設定(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean)
            mudtmaker_SET = fnc選択作成(intCd, strNM, blnSEL)
            mintmaker_Max = intCd.Length
        End Sub

    End Class

End Namespace
