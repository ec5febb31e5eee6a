' Stand-in for the company's department picker frm部門選択.mfrm部門選択 (table BUMON); the form itself
' is frm選択共通. Its records name their fields blnBSEL/intCd/strBNM.
Namespace frm部門選択

    Public Class mfrm部門選択
        Inherits frm選択共通.mfrm選択共通

        ' // 部門の１件
        Public Structure udtBUMON
            Public blnBSEL As Boolean
            Public intCd As Integer
            Public strBNM As String
        End Structure

        Public mint部門選択 As Integer        ' // 単数選択:1 複数選択:11 複数(TXT):10（常に複数）
        Public mintBumon_Max As Integer
        Public mintBumon_S As Integer
        Public mintBumon_E As Integer
        Public mudtBUMON_SET() As udtBUMON = {}

        Public Sub New()
            MyBase.New("BUMON")
        End Sub

        Protected Overrides Function fnc前回選択(ByRef intS As Integer, ByRef intE As Integer) As List(Of Integer)
            Dim lst As New List(Of Integer)
            intS = mintBumon_S
            intE = mintBumon_E
            For i As Integer = 0 To Math.Min(mintBumon_Max, mudtBUMON_SET.Length) - 1
                If mudtBUMON_SET(i).blnBSEL Then lst.Add(mudtBUMON_SET(i).intCd)
            Next
            Return lst
        End Function

        Protected Overrides Sub sub選択設定(ByVal intCd() As Integer, ByVal strNM() As String, ByVal blnSEL() As Boolean)
            ReDim mudtBUMON_SET(intCd.Length - 1)
            For i As Integer = 0 To intCd.Length - 1
                mudtBUMON_SET(i).blnBSEL = blnSEL(i)
                mudtBUMON_SET(i).intCd = intCd(i)
                mudtBUMON_SET(i).strBNM = strNM(i)
            Next
            mintBumon_Max = intCd.Length
        End Sub

    End Class

End Namespace
