' Runs once at startup. It takes the executable's folder, builds the full path of each data file
' into globals, and makes sure the settings file holds at least one record. It then loads that
' record into gudtSettei, opens frmMenu01 and closes itself. The paths and settings must be set
' here before the menu opens, because later forms read these globals.
Option Strict Off
Option Explicit On
Imports System.IO

Public Class frmStart01
    Private Sub frmStart01_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Show()
        ' ReDim with an upper bound n gives n + 1 elements, indexed 0 to n.
        ReDim gdblTmp(gcintStrucTempIndex)

        '/*====================================================*/
        Dim strAppPath As String
        '/*====================================================*/

        strAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location())

        ' The trailing backslash lets the file names below be appended directly. For example,
        ' "C:\App" becomes "C:\App\", so the settings path is "C:\App\Settei.dat".
        If Microsoft.VisualBasic.Right(strAppPath, 1) <> "\" Then
            strAppPath = strAppPath & "\"
        End If

        gstrMfd = strAppPath
        gstrHfd = strAppPath
        gstrExcelDrv = strAppPath

        gDbSettei = gstrMfd & "Settei.dat"      '// 設定ファイル
        gDbUTokui = gstrMfd & "UTokui.dat"     '// 売上得意先ファイル
        gDbSTokui = gstrMfd & "STokui.dat"     '// 請求得意先ファイル
        gDbSyohin = gstrMfd & "Syohin.dat"     '// 商品マスター
        gDbNKubun = gstrMfd & "NKubun.dat"      '// 入金マスター
        gDbKKubun = gstrMfd & "KKubun.dat"      '// 区分マスター
        gDbTantou = gstrMfd & "Tantou.dat"     '// 担当者マスター
        gDbTani = gstrMfd & "Tani.dat"         '// 単位マスター
        gDbChiku = gstrMfd & "Chiku.dat"       '// 地区マスター
        gDbTantou = gstrMfd & "Tantou.dat"     '// 担当者マスター
        gDbBunrui = gstrMfd & "Bunrui.dat"     '// 請求分類マスター

        gDbJyuDat = gstrMfd & "JyuDat.Dat"     '// 受注ファイル
        gDbUriDen = gstrMfd & "UriDen."
        gDbShiDen = gstrMfd & "ShiDen."
        gDbTmp001 = gstrHfd & "temp001."        '// 伝票保管用ファイル
        gDbTmp002 = gstrHfd & "temp002."        '// 売上ファイル 一時ファイル(シート分)
        gDbTmp003 = gstrHfd & "temp003."        '// lstHyou用 一時ファイル(シート分)

        FileOpen(14, gDbSettei, OpenMode.Random, , , Len(gudtSettei))
        ' On first run the settings file is new and shorter than one record. The current
        ' gudtSettei is then written as record 1, so the FileGet below always finds a record to
        ' read.
        If LOF(14) < Len(gudtSettei) Then
            FilePut(14, gudtSettei, 1)
        End If
        FileGet(14, gudtSettei, 1)
        FileClose()

        ' The menu is shown before this form closes, so the application still has an open window
        ' when Close runs.
        frmMenu01.Show()
        Me.Close()
    End Sub

    Private Sub frmStart01_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub
End Class
