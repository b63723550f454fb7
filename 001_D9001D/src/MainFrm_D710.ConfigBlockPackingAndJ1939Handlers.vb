Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    '===========================================================================================================================================================
    ' Sayi Konstantlar
    '===========================================================================================================================================================

    '===========================================================================================================================================================
    ' Nesne Degiskenleri
    '===========================================================================================================================================================
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr                   ' Kalibrasyon verileri

    '===========================================================================================================================================================
    ' Yerel Degiskenler
    '===========================================================================================================================================================
    Private ChckSumBuf() As UShort                                          ' Tepki blogu sayisi kadar elde toplam degeri tutmak icin buffer tanimla

    Public ReadSequenceSuccesfullyDone As Boolean
    Public isGSMOverScada As Boolean

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Get the following configuration data which are read from the device
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function GetDeviceCnfgAll() As Byte
        ' Unlocks the device, reads the configuration registers and loads them into the setting
        ' structures. Returns 1 only when both the unlock and the read returned 1 and every block
        ' loaded. Otherwise it returns the failing call's value, or 0 after an exception.
        Try
            Dim RetVal As Byte                                              ' Fonksiyon donus degeri
            Dim ExecRes As Integer                                          ' Prosedur cagri donusleri
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                                                      ' Fonksiyon donus degerini temizle
            ExecRes = 0                                                     ' Prosedur cagrisi sonuc degerini temizle
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            ' Standart ayar yapisi boyutu etrafinda kalibrasyon bilgisi okuyabilmek icin yapi gruplari boyutu duzeltiliyor. boylece RAM ler uygun sekilde doluyor.
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            PrmTypInfo(0) = DevTypInfo(0)                                   ' Kalibrasyon okuma oncesi ayar yapisi boyutunu konfigurasyon bilgisi teshis metninden duzelt
            PrmTypInfo(1) = DevTypInfo(1)                                   ' Setpoint okuma oncesi ayar yapisi boyutunu konfigurasyon bilgisi teshis metninden duzelt
            PrmTypInfo(2) = DevTypInfo(2)                                   ' Setpoint okuma oncesi ayar yapisi boyutunu konfigurasyon bilgisi teshis metninden duzelt
            '------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = UnLockDevCnfgRdPassWord()                              ' Cihazdan konfigurasyon okuyabilmek icin, cihaza girilen sifre ile bolge kilidini sifrelenmis olarak ac
            ' Only 1 from the unlock continues. Any other value skips the read and reports a
            ' password failure.
            If RetVal = 1 Then                                              ' Ayarlarin yuklenmesi icin gerekli okuma sekansi suresince dongu oluyor, sekans bolumlenerek gerceklestiriliyor ve ayarlari yukle
                '---------------------------------------------------------------------------------------------------------------------------------------------------
                ' Ayarlarin yuklenmesinde okuma sekansinin tumu gerceklestiriliyor
                '---------------------------------------------------------------------------------------------------------------------------------------------------
                If isGSMOverScada = True Then
                    ' Clearing first leaves any register the read does not fill at zero. Its block
                    ' then fails the &HAAAA marker check instead of loading data left from an
                    ' earlier read.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)               ' Kabul buferini temizle, yeni bir okuma sekansi basliyor

                    ' The GSM path passes MBPollTimeMin and HarmChnIxMax where the direct path
                    ' passes &H40 and &H1E. Clearing the buffer and resetting the status flag
                    ' happen the same way on both paths.
                    SetMBVars(&H80, MBPollTimeMin, HarmChnIxMax)                ' Okuma degiskenlerini ayarla
                    SetPrgrssBrVal(True, MBPollTimeMin, HarmChnIxMax, 1, 0)     ' Okuma basladi, okuma gostergesini guncelle
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ' The flag stays False from here until the whole sequence has loaded, so a
                    ' read in progress never looks finished.
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()                          ' Okumayi gerceklestir
                Else
                    ' Cleared for the same reason as on the GSM path.
                    Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)               ' Kabul buferini temizle, yeni bir okuma sekansi basliyor

                    SetMBVars(&H80, &H40, &H1E)                                 ' Yari blok okumasi yapalim ilk blok olarak (128:64 register adresleme)
                    SetPrgrssBrVal(True, &H40, &H1E, 1, 0)                      ' Okuma basladi, okuma gostergesini guncelle
                    TlStrp_ReadState.Text = languageDict("ReadStarted")
                    ReadSequenceSuccesfullyDone = False
                    RetVal = Glb_ReadHoldingRegister()                          ' Okumayi gerceklestir
                End If


                ' Only 1 counts as a successful read, and the Init steps run only then.
                If RetVal = 1 Then
                    ' Program settings come from registers 0 to 127 and electrical settings from
                    ' registers 128 to 255 of the same receive buffer, so both must come from this
                    ' one read.
                    ExecRes = ExecRes + InitSetCnfgPrgPrm()                     ' Program Ayar Parametreleri  
                    ExecRes = ExecRes + InitSetCnfgElcPrm()                     ' Cihaz Ayar Parametreleri



                    ExecRes = ExecRes + InitSetCnfgEngPrm()                     ' Sistem Motor Parametreleri Ayarlari
                    ExecRes = ExecRes + InitSetCnfgExtrPrm()                    ' Sistem Ekstra Parametreleri Ayarlari
                    ExecRes = ExecRes + InitSetCnfgIOPrm()                      ' Sistem Giris Cikis Ayarlari
                    ExecRes = ExecRes + InitSetCnfgSnd01Prm()                   ' Sistem Ses0,Ses1 Uyari Ayarlari
                    ExecRes = ExecRes + InitSetCnfgSnd23Prm()                   ' Sistem Ses2,Ses3 Uyari Ayarlari
                    ExecRes = ExecRes + InitSetCnfgSnd45Prm()                   ' Sistem Ses4,Ses5 Alarm Ayarlari
                    ExecRes = ExecRes + InitSetCnfgSnd67Prm()                   ' Sistem Ses6,Ses7 Alarm Ayarlari
                    ExecRes = ExecRes + InitSetCnfgCommPrm()                    ' Sistem Haberlesme Ayarlari
                    ExecRes = ExecRes + InitSetCnfgSynPrm()                     ' Sistem Senkron Ayarlari
                    ExecRes = ExecRes + InitSetCnfgInStr1Prm()                  ' Sistem Girdi 1 Ayarlari
                    ExecRes = ExecRes + InitSetCnfgInStr2Prm()                  ' Sistem Girdi 2 Ayarlari
                    ExecRes = ExecRes + InitSetCnfgInStr3Prm()                  ' Sistem Girdi 3 Ayarlari
                    ExecRes = ExecRes + InitSetCnfgInStr4Prm()                  ' Sistem Girdi 4 Ayarlari
                    ExecRes = ExecRes + InitGSMPinNumber()


                    If ExecRes = 16 Then
                        Btn_WrToDev.Enabled = True                              ' Cihaza yaz butonunu yazilabilir yap
                        Btn_WrToFile.Enabled = True                             ' Dosyaya yaz butonunu yazilabilir yap


                        TlStrp_ReadState.Text = languageDict("ReadDone")
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)                 ' Okuma tamamlandi, okuma sonuc gostergesini guncelle
                        ' This is the only place the flag becomes True.
                        ReadSequenceSuccesfullyDone = True
                    Else
                        Btn_WrToDev.Enabled = False                             ' Cihaza yaz butonunu yazilamaz yap
                        Btn_WrToFile.Enabled = False                            ' Dosyaya yaz butonunu yazilamaz yap
                        TlStrp_ReadState.Text = languageDict("ReadFail")
                        SetPrgrssBrVal(False, &H40, &H20, 1, 0)                 ' Okuma tamamlandi, okuma sonuc gostergesini guncelle
                        ReadSequenceSuccesfullyDone = False
                        RetVal = 0
                    End If


                Else
                    Btn_WrToDev.Enabled = False                                 ' Cihaza yaz butonunu yazilamaz yap
                    Btn_WrToFile.Enabled = False                                ' Dosyaya yaz butonunu yazilamaz yap
                    ' This undoes the copy from DevTypInfo made before the read.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)               ' Ayar tipleri dizisini temizle, konfigurasyon bilgi yuklenmemistir
                    TlStrp_ReadState.Text = languageDict("ReadFail")
                    SetPrgrssBrVal(False, &H40, &H20, 1, 0)                     ' Okuma tamamlandi, okuma sonuc gostergesini guncelle
                    ReadSequenceSuccesfullyDone = False

                End If
            Else
                SetPrgrssBrVal(False, &H40, &H20, 1, 0)                         ' Okuma basarisiz oldu, okuma sonuc gostergesini guncelle
                TlStrp_ReadState.Text = languageDict("PasswordFail")
                ReadSequenceSuccesfullyDone = False
            End If
            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            ' sonuc dondur
            '-------------------------------------------------------------------------------------------------------------------------------------------------------
            Return RetVal
        Catch excdpt As Exception
            ' The message appears only while DbgMdRnng is set; otherwise the exception is silent
            ' apart from the status text.
            If DbgMdRnng Then MsgBox("GetDeviceCnfgAll() : ---> " & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            SetPrgrssBrVal(False, &H40, &H20, 1, 0)                             ' Okuma basarisiz oldu, okuma sonuc gostergesini guncelle
            TlStrp_ReadState.Text = languageDict("ReadFail")
            ' False converts to Byte 0, so an exception reaches the caller the same way a failed
            ' read does.
            Return (False)
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Kalibrasyon Ayar Yapisini kullanima cevir (Diske yapilan kayittan olusturulan degerleri ayar yapilarina kopyala)
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgCalibPrm() As Byte
        ' Loads calibration settings from receive registers 0 to 127. The marker is at 0 and the
        ' checksum at 1. Eight 32-bit values sit at 2 to 17, 102 values at 18 to 119, and eight
        ' bit words at 120 to 127.
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                          ' Fonksiyon donus degerini temizle
            BUIndx = 0                          ' Kanal sayac degerini temizle
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            CnfgCalibPrm.BlockInitMark = MBRdRegBuf(0 + BUIndx)  ' Bayrak kopyala
            CnfgCalibPrm.BlockChckSum = MBRdRegBuf(1 + BUIndx)  ' Kabul toplamini kopyala
            ' The marker and checksum are copied before this check. An invalid block therefore
            ' still overwrites these two fields, while every other field keeps its earlier value.
            ' The function returns 0 here and 1 once the block is loaded.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 7                                     ' Dizi dongusu
                ' Each 32-bit value spans two registers, high word first. Example: &H0001 and
                ' &H86A0 give &H186A0 = 100000. The UInteger multiplier keeps the product out of
                ' signed Integer arithmetic.
                CnfgCalibPrm.DRegParam(ix) = (MBRdRegBuf(2 + BUIndx + (ix * 2)) * (&H10000UI)) + (MBRdRegBuf(3 + BUIndx + (ix * 2)))          ' Ayarlari ust kisim
            Next
            ' 18 + 102 = 120, where the bit words start, so the block fills exactly 128 registers.
            For ix = 0 To 101
                CnfgCalibPrm.SRegParam(ix) = MBRdRegBuf(18 + BUIndx + (ix))          ' Ayarlarin alt kisimi
            Next
            For ix = 0 To 7
                CnfgCalibPrm.BitParam(ix) = MBRdRegBuf(120 + BUIndx + (ix))          ' Ayarlarin alt kisimi
            Next
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitSetCnfgCalibPrm()  : ---> " & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Packs calibration settings into send registers 0 to 127 in the layout InitSetCnfgCalibPrm
    ''' reads. The block checksum goes to ChckSumBuf(0), and register 1 stays zero.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            Dim BlckChckSum As UShort          ' Blok kabul toplami hesaplama degeri
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                                          ' Fonksiyon donus degerini temizle
            BUIndx = 0                                          ' Kanal sayac degerini temizle
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(0 + BUIndx) = CnfgCalibPrm.BlockInitMark ' Bayrak kopyala
            ' The marker is copied even when it is invalid, and the checksum slot is always
            ' zeroed. On an invalid marker the function returns 0 and ChckSumBuf(0) keeps its
            ' previous value.
            MBWrRegBuf(1 + BUIndx) = 0                          ' Kontrol toplami yerine sifir koyalim, goonderirken kontrol top. hesaplayacagiz
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 7                                     ' Dizi dongusu
                ' Shift binds tighter than And, so this yields the high word, and the mask drops
                ' any sign-extended bits. Example: 100000 = &H186A0 gives &H0001 here and &H86A0
                ' on the next line.
                MBWrRegBuf(2 + BUIndx + (ix * 2)) = (CnfgCalibPrm.DRegParam(ix) >> &H10 And &HFFFF)          ' Ayarlarin ust kisimi
                MBWrRegBuf(3 + BUIndx + (ix * 2)) = (CnfgCalibPrm.DRegParam(ix) And &HFFFF)          ' Ayarlarin alt kisimi
            Next
            For ix = 0 To 101
                MBWrRegBuf(18 + BUIndx + (ix)) = CnfgCalibPrm.SRegParam(ix)          ' Ayarlarin alt kisimi
            Next
            For ix = 0 To 7
                MBWrRegBuf(120 + BUIndx + (ix)) = CnfgCalibPrm.BitParam(ix)          ' Ayarlarin alt kisimi
            Next
            '------------------------------------------------------------------------------
            ' Kabul toplami hazirla
            '------------------------------------------------------------------------------
            BlckChckSum = 0
            ' The checksum adds the low and the high byte of each register from 2 to 127, leaving
            ' out the marker and the checksum slot. Example: &H1234 adds &H12 + &H34 = &H46. At
            ' most 252 bytes of 255 give 64260, so the UShort sum cannot overflow.
            For ix = 2 To 127                                                           ' Bayrak ve kabul toplami haric 2 den 127 ye kadar oku, topla ve kabul toplamini bul
                BlckChckSum = BlckChckSum + ((MBWrRegBuf(BUIndx + ix) And &HFF) + (MBWrRegBuf(BUIndx + ix) >> &H8))
            Next
            ChckSumBuf(0) = BlckChckSum
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitGetCnfgCalibPrm() : ---> " & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Program Ayar Yapisini kullanima cevir (Diske yapilan kayittan olusturulan degerleri ayar yapilarina kopyala)
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgPrgPrm() As Byte
        ' Loads program settings from registers 0 to 127. Three 32-bit values sit at 2 to 7, ten
        ' values at 8 to 17 and sixty at 18 to 77. Server addresses follow at 78 to 98,
        ' time-server addresses at 99 to 119, and bit words at 120 to 127.
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                          ' Fonksiyon donus degerini temizle
            BUIndx = 0                          ' Kanal sayac degerini temizle
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(0 + BUIndx)  ' Bayrak kopyala
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(1 + BUIndx)  ' Kabul toplamini kopyala
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 2                                     ' Dizi dongusu
                CnfgPrgPrm.DRegParam(ix) = (MBRdRegBuf(2 + BUIndx + (ix * 2)) * (&H10000UI)) + (MBRdRegBuf(3 + BUIndx + (ix * 2)))          ' Ayarlari ust kisim
            Next
            For ix = 0 To 9                                     ' Dizi dongusu
                CnfgPrgPrm.WRegParam(ix) = MBRdRegBuf(8 + BUIndx + (ix))          ' Ayarlari alt kisim
            Next
            ' 18 + 60 = 78, where the server addresses start.
            For ix = 0 To 59
                CnfgPrgPrm.SRegParam(ix) = MBRdRegBuf(18 + BUIndx + (ix))          ' Ayarlari alt kisim
            Next
            ' Router Server 1
            For ix = 0 To 9
                ' Two 21-byte addresses share registers 78 to 98, low byte first. Register 78
                ' holds bytes 0 and 1, and register 87 holds bytes 18 and 19. Register 88 holds
                ' byte 20 of the first address and byte 0 of the second. Both arrays need at least
                ' 21 elements.
                CnfgPrgPrm.RbwSrvrAddr1(2 * ix)         = MBRdRegBuf(78 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 1
                CnfgPrgPrm.RbwSrvrAddr1(2 * ix + 1)     = (MBRdRegBuf(78 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 1
                ' The second address's byte 0 sits in the high byte of register 88, so registers
                ' 89 to 98 carry its bytes 1 to 20. That is why the indices here are 2*ix+1 and
                ' 2*ix+2: ix = 0 fills bytes 1 and 2, and ix = 9 fills bytes 19 and 20.
                CnfgPrgPrm.RbwSrvrAddr2(2 * ix + 1)     = MBRdRegBuf(89 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 2
                CnfgPrgPrm.RbwSrvrAddr2(2 * ix + 2)     = (MBRdRegBuf(89 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 2
            Next
            ' Server 1 son byte
            CnfgPrgPrm.RbwSrvrAddr1(20)                 = MBRdRegBuf(78 + BUIndx + 10)     And &HFF        ' Ayarlari Oku dizi 1 son byte
            ' Server 2 ilk byte
            CnfgPrgPrm.RbwSrvrAddr2(0)                  = (MBRdRegBuf(78 + BUIndx + 10) >> 8) And &HFF        ' Ayarlari Oku dizi 2 ilk byte
            'SNTP
            For ix = 0 To 9
                ' The time-server addresses use the same packing at registers 99 to 119. Register
                ' 109 holds the first address's byte 20 and the second's byte 0.
                CnfgPrgPrm.SNTPAddr1(2 * ix)         = MBRdRegBuf(99 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 1
                CnfgPrgPrm.SNTPAddr1(2 * ix + 1)     = (MBRdRegBuf(99 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 1
                CnfgPrgPrm.SNTPAddr2(2 * ix + 1)     = MBRdRegBuf(110 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 2
                CnfgPrgPrm.SNTPAddr2(2 * ix + 2)     = (MBRdRegBuf(110 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 2
            Next
            ' SNTP 1 son byte
            CnfgPrgPrm.SNTPAddr1(20)                 = MBRdRegBuf(99 + BUIndx + 10)     And &HFF        ' Ayarlari Oku dizi 1 son byte
            ' SNTP 2 ilk byte
            CnfgPrgPrm.SNTPAddr2(0)                  = (MBRdRegBuf(99 + BUIndx + 10) >> 8) And &HFF        ' Ayarlari Oku dizi 2 ilk byte

            ' Bit ayarlari
            For ix = 0 To 7
                CnfgPrgPrm.BitParam(ix) = MBRdRegBuf(120 + BUIndx + (ix))          ' Ayarlari alt kisim
            Next
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitSetCnfgPrgPrm() : ---> " & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function
    ''' <summary>
    ''' Packs program settings into send registers 0 to 127, mirroring InitSetCnfgPrgPrm. The
    ''' checksum goes to ChckSumBuf(1), and register 1 stays zero.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            Dim BlckChckSum As UShort          ' Blok kabul toplami hesaplama degeri
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                                          ' Fonksiyon donus degerini temizle
            BUIndx = 0                                          ' Kanal sayac degerini temizle
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(0 + BUIndx) = CnfgPrgPrm.BlockInitMark ' Bayrak kopyala
            MBWrRegBuf(1 + BUIndx) = 0                          ' Kontrol toplami yerine sifir koyalim, goonderirken kontrol top. hesaplayacagiz
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 2                                     ' Dizi dongusu
                MBWrRegBuf(2 + BUIndx + (ix * 2)) = (CnfgPrgPrm.DRegParam(ix) >> &H10 And &HFFFF)          ' Ayarlarin ust kisimi
                MBWrRegBuf(3 + BUIndx + (ix * 2)) = (CnfgPrgPrm.DRegParam(ix) And &HFFFF)          ' Ayarlarin alt kisimi
            Next
            For ix = 0 To 9                                     ' Dizi dongusu
                MBWrRegBuf(8 + BUIndx + (ix)) = CnfgPrgPrm.WRegParam(ix)          ' Ayarlari alt kisim
            Next
            For ix = 0 To 59
                MBWrRegBuf(18 + BUIndx + (ix)) = CnfgPrgPrm.SRegParam(ix)          ' Ayarlari alt kisim
            Next
            For ix = 0 To 9
                ' The low byte has to be stored first, because the next line adds the high byte
                ' onto the value held here.
                MBWrRegBuf(78 + BUIndx + ix) = (CnfgPrgPrm.RbwSrvrAddr1(2 * ix))      And &HFF        ' Ayarlari Yaz dizi 1
                ' Widening to UShort before the shift matters because VB masks a Byte's shift
                ' count to 0-7, so a Byte shifted by 8 would not move. Adding instead of Or is
                ' exact only because the low part is masked to &HFF and the high part to &HFF00,
                ' so no carry crosses between them.
                MBWrRegBuf(78 + BUIndx + ix) = MBWrRegBuf(78 + BUIndx + ix) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * ix + 1)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 1
                MBWrRegBuf(89 + BUIndx + ix) = (CnfgPrgPrm.RbwSrvrAddr2(2 * ix + 1))      And &HFF        ' Ayarlari Yaz dizi 2
                MBWrRegBuf(89 + BUIndx + ix) = MBWrRegBuf(89 + BUIndx + ix) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * ix + 2)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 2
            Next
            ' Server 1 son byte
            MBWrRegBuf(78 + BUIndx + 10)  = (CnfgPrgPrm.RbwSrvrAddr1(20))        And &HFF        ' Ayarlari Yaz dizi 1 son byte
            ' Register 88 is built after the loop, since the loop covers only 78 to 87 and 89 to
            ' 98. It takes the first address's byte 20 in the low half and the second address's
            ' byte 0 in the high half.
            MBWrRegBuf(78 + BUIndx + 10)  = MBWrRegBuf(78 + BUIndx + 10) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 2 ilk byte

            '  SNTP
            For ix = 0 To 9
                ' Same packing as the server addresses: the low byte is stored first, then the
                ' high byte is added.
                MBWrRegBuf(99 + BUIndx + ix) = (CnfgPrgPrm.SNTPAddr1(2 * ix))      And &HFF        ' Ayarlari Yaz dizi 1
                MBWrRegBuf(99 + BUIndx + ix) = MBWrRegBuf(99 + BUIndx + ix) + ((CUShort(CnfgPrgPrm.SNTPAddr1(2 * ix + 1)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 1
                MBWrRegBuf(110 + BUIndx + ix) = (CnfgPrgPrm.SNTPAddr2(2 * ix + 1))      And &HFF        ' Ayarlari Yaz dizi 2
                MBWrRegBuf(110 + BUIndx + ix) = MBWrRegBuf(110 + BUIndx + ix) + ((CUShort(CnfgPrgPrm.SNTPAddr2(2 * ix + 2)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 2
            Next
            ' SNTP 1 son byte
            MBWrRegBuf(99 + BUIndx + 10) = (CnfgPrgPrm.SNTPAddr1(20))        And &HFF        ' Ayarlari Yaz dizi 1 son byte
            ' Register 109 is written after the loop, for the same reason as register 88.
            MBWrRegBuf(99 + BUIndx + 10)  = MBWrRegBuf(99 + BUIndx + 10) + ((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8)      And &HFF00)        ' Ayarlari Yaz dizi 2 ilk byte

            ' Bit ayarlari
            For ix = 0 To 7
                MBWrRegBuf(120 + BUIndx + (ix)) = CnfgPrgPrm.BitParam(ix)          ' Ayarlari alt kisim
            Next

            '------------------------------------------------------------------------------
            ' Kabul toplami hazirla
            '------------------------------------------------------------------------------
            BlckChckSum = 0
            ' Same byte-sum checksum as the calibration block, so it stays below 65536.
            For ix = 2 To 127                                           ' Bayrak ve kabul toplami haric 2 den 127 ye kadar oku, topla ve kabul toplamini bul
                BlckChckSum = BlckChckSum + ((MBWrRegBuf(BUIndx + ix) And &HFF) + (MBWrRegBuf(BUIndx + ix) >> &H8))
            Next

            ' Index 1 belongs to the program block; index 0 is calibration and index 2 electrical.
            ChckSumBuf(1) = BlckChckSum

            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitGetCnfgPrgPrm() : --->" & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Cihaz Ayar Yapisini kullanima cevir (Diske yapilan kayittan olusturulan degerleri ayar yapilarina kopyala)
    '-----------------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgElcPrm() As Byte
        ' Loads electrical settings from registers 128 to 255. The layout follows the program
        ' block, except for 16 single-register values and the e-mail server, account and password
        ' strings.
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                          ' Fonksiyon donus degerini temizle
            ' This block starts at register 128, so it reads registers 128 to 255 of the same
            ' buffer whose registers 0 to 127 hold the program block.
            BUIndx = 128                          ' Kanal sayac degerini (register) temizle(128 register adresleme 0 harf adresleme icin 256)
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(0 + BUIndx)  ' Bayrak kopyala
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(1 + BUIndx)  ' Kabul toplamini kopyala
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 15                                          ' 0 saysl kapsanmasi nedeni ile 15 olmasi gereken kanal sayissindan 1 fazla yapisysk
                ' Unlike the program and calibration blocks, this block holds 16 single-register
                ' values at registers 130 to 145, not 32-bit pairs.
                CnfgElcPrm.DRegParam(ix) = MBRdRegBuf(2 + BUIndx + ix)          ' Ayarlari ust kisim
            Next
            For ix = 0 To 59
                CnfgElcPrm.SRegParam(ix) = MBRdRegBuf(18 + BUIndx + (ix))          ' Ayarlari alt kisim
            Next

            For ix = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * ix)         = MBRdRegBuf(78 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 1
                CnfgElcPrm.EMailServerName1(2 * ix + 1)     = (MBRdRegBuf(78 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 1
                CnfgElcPrm.EMailServerName2(2 * ix + 1)     = MBRdRegBuf(89 + BUIndx + ix)     And &HFF        ' Ayarlari Oku dizi 2
                CnfgElcPrm.EMailServerName2(2 * ix + 2)     = (MBRdRegBuf(89 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku dizi 2
                ' The account name and password share registers 227 to 247 the same way. Register
                ' 237 holds account byte 20 low and password byte 0 high, so the password's
                ' remaining bytes start at register 238 with index 1.
                CnfgElcPrm.EMailAccntName(2 * ix)           =  MBRdRegBuf(99 + BUIndx + ix )     And &HFF        ' Ayarlari Oku hesap adi
                CnfgElcPrm.EMailAccntName(2 * ix + 1)       = (MBRdRegBuf(99 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku hesap adi
                CnfgElcPrm.EMailPswrd(2 * ix + 1)           = MBRdRegBuf(110 + BUIndx + ix)    And &HFF        ' Ayarlari Oku sifre
                CnfgElcPrm.EMailPswrd(2 * ix + 2)           = (MBRdRegBuf(110 + BUIndx + ix) >> 8) And &HFF        ' Ayarlari Oku sifre


            Next
            ' EMailServer 1 son byte
            CnfgElcPrm.EMailServerName1(20)                 = MBRdRegBuf(78 + BUIndx + 10)      And &HFF        ' Ayarlari Oku dizi 1 son byte
            ' EMailServer 2 ilk byte
            CnfgElcPrm.EMailServerName2(0)                  = (MBRdRegBuf(78 + BUIndx + 10) >> 8) And &HFF        ' Ayarlari Oku dizi 2 ilk byte
            ' EMailAccntName son byte
            CnfgElcPrm.EMailAccntName(20)                 = MBRdRegBuf(99 + BUIndx + 10)   And &HFF        ' Ayarlari Oku hesap adi son byte
            ' EMailPswrd ilk byte
            CnfgElcPrm.EMailPswrd(0)                  = (MBRdRegBuf(99 + BUIndx + 10) >> 8) And &HFF        ' Ayarlari Oku sifre ilk byte

            For ix = 0 To 7
                CnfgElcPrm.BitParam(ix) = MBRdRegBuf(120 + BUIndx + (ix))          ' Ayarlari alt kisim
            Next
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitSetCnfgElcPrm() : ---> " & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Packs electrical settings into send registers 128 to 255, mirroring InitSetCnfgElcPrm. The
    ''' checksum goes to ChckSumBuf(2), and register 129 stays zero.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Try
            Dim RetVal As Byte                 ' Fonksiyon donus degeri
            Dim ix As Integer                  ' Dongu indeksi
            Dim BUIndx As Integer              ' Blok okuma indeksi
            Dim BlckChckSum As UShort          ' Blok kabul toplami hesaplama degeri
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            RetVal = 0                                          ' Fonksiyon donus degerini temizle
            BUIndx = 128                                          ' Kanal sayac degerini temizle
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            MBWrRegBuf(0 + BUIndx) = CnfgElcPrm.BlockInitMark ' Bayrak kopyala
            MBWrRegBuf(1 + BUIndx) = 0                          ' Kontrol toplami yerine sifir koyalim, goonderirken kontrol top. hesaplayacagiz
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then        ' Ayar blogu gecerli degil ise, islem yapma
                Return (RetVal)
            End If
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------
            For ix = 0 To 15                                            ' 0 saysl kapsanmasi nedeni ile 15 olmasi gereken kanal sayissindan 1 fazla yapisysk
                MBWrRegBuf(2 + BUIndx + (ix)) = CnfgElcPrm.DRegParam(ix)          ' Ayarlarin ust kisimi
            Next
            For ix = 0 To 59
                MBWrRegBuf(18 + BUIndx + (ix)) = CnfgElcPrm.SRegParam(ix)          ' Ayarlari alt kisim
            Next

            For ix = 0 To 9
                ' The low byte is stored first so that the next line can add the high byte.
                MBWrRegBuf(78 + BUIndx + ix) = (CnfgElcPrm.EMailServerName1(2 * ix)) And &HFF
                MBWrRegBuf(78 + BUIndx + ix) = MBWrRegBuf(78 + BUIndx + ix) + ((CUShort(CnfgElcPrm.EMailServerName1(2 * ix + 1)) << 8) And &HFF00)        ' Ayarlari Yaz dizi 1
                MBWrRegBuf(89 + BUIndx + ix) = (CnfgElcPrm.EMailServerName2(2 * ix + 1)) And &HFF        ' Ayarlari Yaz dizi 2
                MBWrRegBuf(89 + BUIndx + ix) = MBWrRegBuf(89 + BUIndx + ix) + ((CUShort(CnfgElcPrm.EMailServerName2(2 * ix + 2)) << 8) And &HFF00)        ' Ayarlari Yaz dizi 2
                ' The account name and password are packed at registers 227 to 247, with register
                ' 237 shared between them.
                MBWrRegBuf(99 + BUIndx + ix) =  (CnfgElcPrm.EMailAccntName(2 * ix)) And &HFF        ' Ayarlari Yaz hesap adi
                MBWrRegBuf(99 + BUIndx + ix) = MBWrRegBuf(99 + BUIndx + ix) + ((CUShort(CnfgElcPrm.EMailAccntName(2 * ix + 1)) << 8)  And &HFF00)        ' Ayarlari Yaz hesap adi
                MBWrRegBuf(110 + BUIndx + ix) = (CnfgElcPrm.EMailPswrd(2 * ix + 1)) And &HFF        ' Ayarlari Yaz sifre
                MBWrRegBuf(110 + BUIndx + ix) = MBWrRegBuf(110 + BUIndx + ix) + ((CUShort(CnfgElcPrm.EMailPswrd(2 * ix + 2)) << 8) And &HFF00)        ' Ayarlari Yaz sifre

            Next
            ' EMailServer 1 son byte
            MBWrRegBuf(78 + BUIndx + 10) = (CnfgElcPrm.EMailServerName1(20)) And &HFF       ' Ayarlari Yaz dizi 1 son byte
            ' EMailServer 2 ilk byte
            MBWrRegBuf(78 + BUIndx + 10) = MBWrRegBuf(78 + BUIndx + 10) + ((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)        ' Ayarlari Yaz dizi 2 ilk byte

            ' EMailAccntName son byte
            MBWrRegBuf(99 + BUIndx + 10) = (CnfgElcPrm.EMailAccntName(20)) And &HFF       ' Ayarlari Yaz hesap adi son byte
            ' EMailPswrd ilk byte
            MBWrRegBuf(99 + BUIndx + 10) = MBWrRegBuf(99 + BUIndx + 10) + ((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)        ' Ayarlari Yaz sifre ilk byte

            For ix = 0 To 7
                MBWrRegBuf(120 + BUIndx + (ix)) = CnfgElcPrm.BitParam(ix)          ' Ayarlari alt kisim
            Next

            '------------------------------------------------------------------------------
            ' Kabul toplami hazirla
            '------------------------------------------------------------------------------
            BlckChckSum = 0
            ' Same byte-sum checksum over registers 130 to 255.
            For ix = 2 To 127                                           ' Bayrak ve kabul toplami haric 2 den 127 ye kadar oku, topla ve kabul toplamini bul
                BlckChckSum = BlckChckSum + ((MBWrRegBuf(BUIndx + ix) And &HFF) + (MBWrRegBuf(BUIndx + ix) >> &H8))
            Next

            ChckSumBuf(2) = BlckChckSum
            '------------------------------------------------------------------------------
            RetVal = 1                          ' Veri dogru ise eylemi dogru yap
            Return (RetVal)
        Catch excdpt As Exception
            If DbgMdRnng Then MsgBox("InitGetCnfgElcPrm() : --->" & excdpt.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Each numeric box mirrors its track bar. Both controls need matching Minimum and Maximum,
    ''' since setting Value outside that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_MsgDly_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MsgDly_J1939.ValueChanged

        ' While AllEvntEnb is False, values that code loads into the controls are not copied
        ' across.
        If AllEvntEnb Then
            TrckBr_Cnfg_MsgDly_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_MsgDly_J1939.Value) ' Trackbar degerini guncelle 
        End If
    End Sub

    ''' <summary>
    ''' Scroll is raised by user moves only, not by setting Value in code. The update from the box
    ''' handler therefore never comes back here.
    ''' </summary>
    Private Sub TrckBr_Cnfg_MsgDly_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MsgDly_J1939.Scroll

        If AllEvntEnb Then
            ' Setting the box's Value raises its ValueChanged, which writes the same number back
            ' to the track bar. That raises no Scroll, so the exchange stops there.
            NumUpDwn_Cnfg_MsgDly_J1939.Value = TrckBr_Cnfg_MsgDly_J1939.Value ' Numericupdown degerini guncelle 
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_SpeedAbs_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SpeedAbs_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_SpeedAbs_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SpeedAbs_J1939.Value) ' Trackbar degerini guncelle 
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SpeedAbs_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SpeedAbs_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_SpeedAbs_J1939.Value = TrckBr_Cnfg_SpeedAbs_J1939.Value ' Numericupdown degerini guncelle 
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_MainsCTPrm_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_MainsCTPrm.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_MainsCTPrm.Value = Convert.ToInt32(NumUpDwn_Cnfg_MainsCTPrm.Value) ' Trackbar degerini guncelle 
        End If
    End Sub
    Private Sub TrckBr_Cnfg_MainsCTPrm_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_MainsCTPrm.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_MainsCTPrm.Value = TrckBr_Cnfg_MainsCTPrm.Value ' Numericupdown degerini guncelle 
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_Crnk_OilPumpStpPres_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_Crnk_OilPumpStpPres.ValueChanged

        If AllEvntEnb Then
            ' The track bar holds tenths of the box value, so 2.5 becomes 25. Convert.ToInt32
            ' rounds half to even: 2.45 gives 24 and 2.55 gives 26. The track bar range must be
            ' ten times the box range, or setting Value throws.
            TrckBr_Cnfg_Crnk_OilPumpStpPres.Value = Convert.ToInt32(NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value * 10) ' Trackbar degerini guncelle 
        End If
    End Sub
    Private Sub TrckBr_Cnfg_Crnk_OilPumpStpPres_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Crnk_OilPumpStpPres.Scroll

        If AllEvntEnb Then
            ' VB "/" gives a Double here, so 25 becomes 2.5. The box range must cover the track
            ' bar range divided by ten, or setting Value throws.
            NumUpDwn_Cnfg_Crnk_OilPumpStpPres.Value = TrckBr_Cnfg_Crnk_OilPumpStpPres.Value / 10 ' Numericupdown degerini guncelle 
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_SPNMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_SPNMask_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_SPNMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_SPNMask_J1939.Value) ' Trackbar degerini guncelle 
        End If
    End Sub
    Private Sub TrckBr_Cnfg_SPNMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_SPNMask_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_SPNMask_J1939.Value = TrckBr_Cnfg_SPNMask_J1939.Value ' Numericupdown degerini guncelle 
        End If

    End Sub

    Private Sub NumUpDwn_Cnfg_FMIMask_J1939_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_FMIMask_J1939.ValueChanged

        If AllEvntEnb Then
            TrckBr_Cnfg_FMIMask_J1939.Value = Convert.ToInt32(NumUpDwn_Cnfg_FMIMask_J1939.Value) ' Trackbar degerini guncelle 
        End If
    End Sub
    Private Sub TrckBr_Cnfg_FMIMask_J1939_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_FMIMask_J1939.Scroll

        If AllEvntEnb Then
            NumUpDwn_Cnfg_FMIMask_J1939.Value = TrckBr_Cnfg_FMIMask_J1939.Value ' Numericupdown degerini guncelle 
        End If
    End Sub


End Class
End Namespace
