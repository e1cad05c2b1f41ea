''' <summary>
''' Values shared by the windows of the three channels. Names without a suffix are CH1's, _2 are
''' CH2's and _3 are CH3's; most are read from SolteVel.INI when a window loads.
''' </summary>
Module Module1

    Public strVERSION As String = "Version 1.34"

    'シリアルポート
    Public strCOMno, strCOMno_2, strCOMno_3 As String
    Public intBAURATE, intBAURATE_2, intBAURATE_3 As Integer
    Public intDATA, intDATA_2, intDATA_3 As Integer
    Public strPARITY, strPARITY_2, strPARITY_3 As String
    Public intSTOP, intSTOP_2, intSTOP_3 As Integer

    'ローテーターの種類 "0".."4" と速度 "1".."4"
    Public strRtype, strRtype_2, strRtype_3 As String
    Public strRspeed_2, strRspeed_3 As String

    '電圧検出値
    Public intVDET_AZ, intVDET_AZ_2, intVDET_AZ_3, intVDET_EL As Integer

    '停止角度の補正
    Public intADJazr, intADJazl, intADJelu, intADJeld As Integer
    Public intADJazr_2, intADJazl_2, intADJazr_3, intADJazl_3 As Integer

    'プリセット
    Public intPRESET_AZ_2, intPRESET_AZ_3 As Integer
    Public strPRESET_AZ_2, strPRESET_AZ_3 As String

    '現在の方位角
    Public strC2_AZ_2, strC2_AZ_3 As String
    Public intC2_AZ_2, intC2_AZ_3, intC2_AZ_BK_2, intC2_AZ_BK_3 As Integer
    Public PB_AZ_deg_2, PB_AZ_deg_3 As Integer

    '表示モード
    Public bo3645_2, bo3645_3, bons_2, bons_3, rdxa_2, rdxa_3 As Boolean
    Public strMetxt_2, strMetxt_3 As String

End Module
