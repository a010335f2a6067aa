Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("microSHAKE_3D.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property errMsgFilter() As String
            Get
                Return ResourceManager.GetString("errMsgFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgFilter2() As String
            Get
                Return ResourceManager.GetString("errMsgFilter2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetData() As String
            Get
                Return ResourceManager.GetString("errMsgGetData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataInitGTT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataInitGTT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataInitKEYDAMPR() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataInitKEYDAMPR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataInitMAMAX2n() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataInitMAMAX2n", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataInitMAMAXmax() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataInitMAMAXmax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataInitMAMAXmin() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataInitMAMAXmin", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01DT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01DT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01FMAX() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01FMAX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01INWFLG0() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01INWFLG0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01INWFLG1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01INWFLG1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01MA() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01MA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01MAmax() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01MAmax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01NSKIP() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01NSKIP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01NV() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01NV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01NVmax() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01NVmax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp01XF() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp01XF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp02() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp02", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp02JCARV0() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp02JCARV0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp02ML() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp02ML", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp03IN() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp03IN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp03INT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp03INT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp04ERR() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp04ERR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp04ITMAX() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp04ITMAX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp04KS() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp04KS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp04PRMUL() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp04PRMUL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp05LL5A() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp05LL5A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp05LP5A() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp05LP5A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp05LT5A() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp05LT5A", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08INTERP() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08INTERP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08MEXTR() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08MEXTR", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08NSOILT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08NSOILT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08NV() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08NV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08X1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08X1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08Y1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08Y1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp08Y2() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp08Y2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09KA() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09KA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09KD() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09KD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09KV() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09KV", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09LL1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09LL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09LT1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09LT1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09N() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09N", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09ND() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09ND", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09Nmax() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09Nmax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09T1() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09T1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09TN() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09TN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp09ZLD() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp09ZLD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15DFA() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15DFA", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15KP() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15KP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15LIN() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15LIN", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15LINT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15LINT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15LOTP() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15LOTP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp15LOUT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp15LOUT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp16LLGS() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp16LLGS", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp16LLL() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp16LLL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp17LL5D() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp17LL5D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp17LP5D() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp17LP5D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp17LT5D() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp17LT5D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp18LL5V() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp18LL5V", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp18LP5V() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp18LP5V", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp18LT5V() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp18LT5V", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp19KIJUNL() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp19KIJUNL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp19KIJUNT() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp19KIJUNT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp19LL5R() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp19LL5R", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp19LP5R() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp19LP5R", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp19LT5R() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp19LT5R", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgGetDataOp20IFLGT7() As String
            Get
                Return ResourceManager.GetString("errMsgGetDataOp20IFLGT7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgNoMatData() As String
            Get
                Return ResourceManager.GetString("errMsgNoMatData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgNotFoundU07() As String
            Get
                Return ResourceManager.GetString("errMsgNotFoundU07", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgNotSaved() As String
            Get
                Return ResourceManager.GetString("errMsgNotSaved", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgOldU07() As String
            Get
                Return ResourceManager.GetString("errMsgOldU07", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgOp01FNAME() As String
            Get
                Return ResourceManager.GetString("errMsgOp01FNAME", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgOp01WaveChart() As String
            Get
                Return ResourceManager.GetString("errMsgOp01WaveChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgPathLen() As String
            Get
                Return ResourceManager.GetString("errMsgPathLen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgRun() As String
            Get
                Return ResourceManager.GetString("errMsgRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgSetOp05() As String
            Get
                Return ResourceManager.GetString("errMsgSetOp05", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgShdOut() As String
            Get
                Return ResourceManager.GetString("errMsgShdOut", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgShkgrpFilout() As String
            Get
                Return ResourceManager.GetString("errMsgShkgrpFilout", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgWaveChart() As String
            Get
                Return ResourceManager.GetString("errMsgWaveChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property errMsgWriteData() As String
            Get
                Return ResourceManager.GetString("errMsgWriteData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property filter() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("filter", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property frmTextAboutUnit() As String
            Get
                Return ResourceManager.GetString("frmTextAboutUnit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextCurveChart() As String
            Get
                Return ResourceManager.GetString("frmTextCurveChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextInitOp04() As String
            Get
                Return ResourceManager.GetString("frmTextInitOp04", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp01Op03() As String
            Get
                Return ResourceManager.GetString("frmTextOp01Op03", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp02() As String
            Get
                Return ResourceManager.GetString("frmTextOp02", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp04() As String
            Get
                Return ResourceManager.GetString("frmTextOp04", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp05() As String
            Get
                Return ResourceManager.GetString("frmTextOp05", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp05to19() As String
            Get
                Return ResourceManager.GetString("frmTextOp05to19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp08() As String
            Get
                Return ResourceManager.GetString("frmTextOp08", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp09() As String
            Get
                Return ResourceManager.GetString("frmTextOp09", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp15() As String
            Get
                Return ResourceManager.GetString("frmTextOp15", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp16Op21() As String
            Get
                Return ResourceManager.GetString("frmTextOp16Op21", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp17() As String
            Get
                Return ResourceManager.GetString("frmTextOp17", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp18() As String
            Get
                Return ResourceManager.GetString("frmTextOp18", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp19() As String
            Get
                Return ResourceManager.GetString("frmTextOp19", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp19_old() As String
            Get
                Return ResourceManager.GetString("frmTextOp19_old", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOp20() As String
            Get
                Return ResourceManager.GetString("frmTextOp20", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOutList() As String
            Get
                Return ResourceManager.GetString("frmTextOutList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOutput() As String
            Get
                Return ResourceManager.GetString("frmTextOutput", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextOutputtingChart() As String
            Get
                Return ResourceManager.GetString("frmTextOutputtingChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextRunError() As String
            Get
                Return ResourceManager.GetString("frmTextRunError", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextRunning() As String
            Get
                Return ResourceManager.GetString("frmTextRunning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextWaveChart() As String
            Get
                Return ResourceManager.GetString("frmTextWaveChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property frmTextWaveData() As String
            Get
                Return ResourceManager.GetString("frmTextWaveData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblDlgCurveX() As String
            Get
                Return ResourceManager.GetString("lblDlgCurveX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblDlgCurveY1() As String
            Get
                Return ResourceManager.GetString("lblDlgCurveY1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property lblDlgCurveY2() As String
            Get
                Return ResourceManager.GetString("lblDlgCurveY2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuAboutMS_Text() As String
            Get
                Return ResourceManager.GetString("MenuAboutMS_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuAboutUnit_Text() As String
            Get
                Return ResourceManager.GetString("MenuAboutUnit_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuAnalyze_Text() As String
            Get
                Return ResourceManager.GetString("MenuAnalyze_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuClose_Text() As String
            Get
                Return ResourceManager.GetString("MenuClose_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuDataConvert_Text() As String
            Get
                Return ResourceManager.GetString("MenuDataConvert_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuDistribution_Text() As String
            Get
                Return ResourceManager.GetString("MenuDistribution_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuEdit_Text() As String
            Get
                Return ResourceManager.GetString("MenuEdit_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuEnglish_Text() As String
            Get
                Return ResourceManager.GetString("MenuEnglish_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuExcel_Text() As String
            Get
                Return ResourceManager.GetString("MenuExcel_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuFile_Text() As String
            Get
                Return ResourceManager.GetString("MenuFile_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuHelp_Text() As String
            Get
                Return ResourceManager.GetString("MenuHelp_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuInitOp04_Text() As String
            Get
                Return ResourceManager.GetString("MenuInitOp04_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuJapanese_Text() As String
            Get
                Return ResourceManager.GetString("MenuJapanese_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuLanguage_Text() As String
            Get
                Return ResourceManager.GetString("MenuLanguage_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuList_Text() As String
            Get
                Return ResourceManager.GetString("MenuList_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuMSEnd_Text() As String
            Get
                Return ResourceManager.GetString("MenuMSEnd_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuNewData_Text() As String
            Get
                Return ResourceManager.GetString("MenuNewData_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuNewSave_Text() As String
            Get
                Return ResourceManager.GetString("MenuNewSave_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp01Op03_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp01Op03_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp02_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp02_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp05_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp05_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp08_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp08_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp09_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp09_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp15_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp15_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp16_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp16_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp17_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp17_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp17_Text_old() As String
            Get
                Return ResourceManager.GetString("MenuOp17_Text_old", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp18_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp18_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp19_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp19_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp19_Text_old() As String
            Get
                Return ResourceManager.GetString("MenuOp19_Text_old", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOp20_Text() As String
            Get
                Return ResourceManager.GetString("MenuOp20_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuOpen_Text() As String
            Get
                Return ResourceManager.GetString("MenuOpen_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuResult_Text() As String
            Get
                Return ResourceManager.GetString("MenuResult_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuRun_Text() As String
            Get
                Return ResourceManager.GetString("MenuRun_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property MenuSave_Text() As String
            Get
                Return ResourceManager.GetString("MenuSave_Text", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgCancelRun() As String
            Get
                Return ResourceManager.GetString("msgCancelRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgConfirmList() As String
            Get
                Return ResourceManager.GetString("msgConfirmList", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgConfirmRun() As String
            Get
                Return ResourceManager.GetString("msgConfirmRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgCvName() As String
            Get
                Return ResourceManager.GetString("msgCvName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgEndChart() As String
            Get
                Return ResourceManager.GetString("msgEndChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgGetData() As String
            Get
                Return ResourceManager.GetString("msgGetData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgGetDataMsk() As String
            Get
                Return ResourceManager.GetString("msgGetDataMsk", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgLoadTrialAPP() As String
            Get
                Return ResourceManager.GetString("msgLoadTrialAPP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgMaxLayer() As String
            Get
                Return ResourceManager.GetString("msgMaxLayer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgMaxMa() As String
            Get
                Return ResourceManager.GetString("msgMaxMa", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgOpNoFmt() As String
            Get
                Return ResourceManager.GetString("msgOpNoFmt", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgRun() As String
            Get
                Return ResourceManager.GetString("msgRun", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgSaveData() As String
            Get
                Return ResourceManager.GetString("msgSaveData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property msgWriteData() As String
            Get
                Return ResourceManager.GetString("msgWriteData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_B1() As String
            Get
                Return ResourceManager.GetString("op02_B1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_B2() As String
            Get
                Return ResourceManager.GetString("op02_B2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_BO1() As String
            Get
                Return ResourceManager.GetString("op02_BO1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_BO2() As String
            Get
                Return ResourceManager.GetString("op02_BO2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_GMOD1() As String
            Get
                Return ResourceManager.GetString("op02_GMOD1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_GMOD2() As String
            Get
                Return ResourceManager.GetString("op02_GMOD2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_HL1() As String
            Get
                Return ResourceManager.GetString("op02_HL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_JCURV01() As String
            Get
                Return ResourceManager.GetString("op02_JCURV01", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_JCURV02() As String
            Get
                Return ResourceManager.GetString("op02_JCURV02", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_K1() As String
            Get
                Return ResourceManager.GetString("op02_K1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_KBO1() As String
            Get
                Return ResourceManager.GetString("op02_KBO1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_KBO2() As String
            Get
                Return ResourceManager.GetString("op02_KBO2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_Kconst1() As String
            Get
                Return ResourceManager.GetString("op02_Kconst1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_Kconst2() As String
            Get
                Return ResourceManager.GetString("op02_Kconst2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_POM1() As String
            Get
                Return ResourceManager.GetString("op02_POM1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_Vp1() As String
            Get
                Return ResourceManager.GetString("op02_Vp1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_VS1() As String
            Get
                Return ResourceManager.GetString("op02_VS1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_W1() As String
            Get
                Return ResourceManager.GetString("op02_W1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op02_W2() As String
            Get
                Return ResourceManager.GetString("op02_W2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op05_LL5() As String
            Get
                Return ResourceManager.GetString("op05_LL5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op05_LP5A_0() As String
            Get
                Return ResourceManager.GetString("op05_LP5A_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op05_LP5A_1() As String
            Get
                Return ResourceManager.GetString("op05_LP5A_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ep_0() As String
            Get
                Return ResourceManager.GetString("op08_ep_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ep_1() As String
            Get
                Return ResourceManager.GetString("op08_ep_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ep_2() As String
            Get
                Return ResourceManager.GetString("op08_ep_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ip_0() As String
            Get
                Return ResourceManager.GetString("op08_ip_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ip_1() As String
            Get
                Return ResourceManager.GetString("op08_ip_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op08_ip_2() As String
            Get
                Return ResourceManager.GetString("op08_ip_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KA1() As String
            Get
                Return ResourceManager.GetString("op09_KA1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KA2() As String
            Get
                Return ResourceManager.GetString("op09_KA2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KD1() As String
            Get
                Return ResourceManager.GetString("op09_KD1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KD2() As String
            Get
                Return ResourceManager.GetString("op09_KD2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KV1() As String
            Get
                Return ResourceManager.GetString("op09_KV1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_KV2() As String
            Get
                Return ResourceManager.GetString("op09_KV2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_LL1() As String
            Get
                Return ResourceManager.GetString("op09_LL1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_LT1() As String
            Get
                Return ResourceManager.GetString("op09_LT1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_LT1_0() As String
            Get
                Return ResourceManager.GetString("op09_LT1_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_LT1_1() As String
            Get
                Return ResourceManager.GetString("op09_LT1_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_N1() As String
            Get
                Return ResourceManager.GetString("op09_N1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_N2() As String
            Get
                Return ResourceManager.GetString("op09_N2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_T1_1() As String
            Get
                Return ResourceManager.GetString("op09_T1_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_T1_2() As String
            Get
                Return ResourceManager.GetString("op09_T1_2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_TN1() As String
            Get
                Return ResourceManager.GetString("op09_TN1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_TN2() As String
            Get
                Return ResourceManager.GetString("op09_TN2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD() As String
            Get
                Return ResourceManager.GetString("op09_ZLD", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD1() As String
            Get
                Return ResourceManager.GetString("op09_ZLD1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD2() As String
            Get
                Return ResourceManager.GetString("op09_ZLD2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD3() As String
            Get
                Return ResourceManager.GetString("op09_ZLD3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD4() As String
            Get
                Return ResourceManager.GetString("op09_ZLD4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD5() As String
            Get
                Return ResourceManager.GetString("op09_ZLD5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD6() As String
            Get
                Return ResourceManager.GetString("op09_ZLD6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD7() As String
            Get
                Return ResourceManager.GetString("op09_ZLD7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op09_ZLD8() As String
            Get
                Return ResourceManager.GetString("op09_ZLD8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_DFA1() As String
            Get
                Return ResourceManager.GetString("op15_DFA1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_DFA2() As String
            Get
                Return ResourceManager.GetString("op15_DFA2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_IDAMP() As String
            Get
                Return ResourceManager.GetString("op15_IDAMP", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_KP1() As String
            Get
                Return ResourceManager.GetString("op15_KP1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_KP2() As String
            Get
                Return ResourceManager.GetString("op15_KP2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LIN1() As String
            Get
                Return ResourceManager.GetString("op15_LIN1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LIN2() As String
            Get
                Return ResourceManager.GetString("op15_LIN2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LINT() As String
            Get
                Return ResourceManager.GetString("op15_LINT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LINT_0() As String
            Get
                Return ResourceManager.GetString("op15_LINT_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LINT_1() As String
            Get
                Return ResourceManager.GetString("op15_LINT_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LOUT1() As String
            Get
                Return ResourceManager.GetString("op15_LOUT1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op15_LOUT2() As String
            Get
                Return ResourceManager.GetString("op15_LOUT2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op16_LLGS_0() As String
            Get
                Return ResourceManager.GetString("op16_LLGS_0", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op16_LLGS_1() As String
            Get
                Return ResourceManager.GetString("op16_LLGS_1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property op16_LLL() As String
            Get
                Return ResourceManager.GetString("op16_LLL", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property outLstHeader() As String
            Get
                Return ResourceManager.GetString("outLstHeader", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property outLstHeader2() As String
            Get
                Return ResourceManager.GetString("outLstHeader2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property outLstHeaderUnit() As String
            Get
                Return ResourceManager.GetString("outLstHeaderUnit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str2E() As String
            Get
                Return ResourceManager.GetString("str2E", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str3D() As String
            Get
                Return ResourceManager.GetString("str3D", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property str3Ddir() As String
            Get
                Return ResourceManager.GetString("str3Ddir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAacc() As String
            Get
                Return ResourceManager.GetString("strAacc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAacc2() As String
            Get
                Return ResourceManager.GetString("strAacc2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAcc() As String
            Get
                Return ResourceManager.GetString("strAcc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAcc2() As String
            Get
                Return ResourceManager.GetString("strAcc2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAdsp() As String
            Get
                Return ResourceManager.GetString("strAdsp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAdsp2() As String
            Get
                Return ResourceManager.GetString("strAdsp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmpl() As String
            Get
                Return ResourceManager.GetString("strAmpl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmpl2() As String
            Get
                Return ResourceManager.GetString("strAmpl2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmplFac() As String
            Get
                Return ResourceManager.GetString("strAmplFac", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmplXdir() As String
            Get
                Return ResourceManager.GetString("strAmplXdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmplYdir() As String
            Get
                Return ResourceManager.GetString("strAmplYdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAmplZdir() As String
            Get
                Return ResourceManager.GetString("strAmplZdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAppDescription() As String
            Get
                Return ResourceManager.GetString("strAppDescription", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAvel() As String
            Get
                Return ResourceManager.GetString("strAvel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strAvel2() As String
            Get
                Return ResourceManager.GetString("strAvel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strBaseLay() As String
            Get
                Return ResourceManager.GetString("strBaseLay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCstrs() As String
            Get
                Return ResourceManager.GetString("strCstrs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCstrs2() As String
            Get
                Return ResourceManager.GetString("strCstrs2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCstrsB() As String
            Get
                Return ResourceManager.GetString("strCstrsB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strCstrsT() As String
            Get
                Return ResourceManager.GetString("strCstrsT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDamp() As String
            Get
                Return ResourceManager.GetString("strDamp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDepth() As String
            Get
                Return ResourceManager.GetString("strDepth", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDsp() As String
            Get
                Return ResourceManager.GetString("strDsp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strDsp2() As String
            Get
                Return ResourceManager.GetString("strDsp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEF() As String
            Get
                Return ResourceManager.GetString("strEF", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strElMdl() As String
            Get
                Return ResourceManager.GetString("strElMdl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEpsilonZ() As String
            Get
                Return ResourceManager.GetString("strEpsilonZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strEpsilonZCmp() As String
            Get
                Return ResourceManager.GetString("strEpsilonZCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strErr() As String
            Get
                Return ResourceManager.GetString("strErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFENSABEX() As String
            Get
                Return ResourceManager.GetString("strFENSABEX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalDampingConstant() As String
            Get
                Return ResourceManager.GetString("strFinalDampingConstant", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalDampingConstant2() As String
            Get
                Return ResourceManager.GetString("strFinalDampingConstant2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalPoissonRatio() As String
            Get
                Return ResourceManager.GetString("strFinalPoissonRatio", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalPoissonRatio2() As String
            Get
                Return ResourceManager.GetString("strFinalPoissonRatio2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalShearModulus() As String
            Get
                Return ResourceManager.GetString("strFinalShearModulus", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalShearModulus2() As String
            Get
                Return ResourceManager.GetString("strFinalShearModulus2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalVp() As String
            Get
                Return ResourceManager.GetString("strFinalVp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalVp2() As String
            Get
                Return ResourceManager.GetString("strFinalVp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalVs() As String
            Get
                Return ResourceManager.GetString("strFinalVs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFinalVs2() As String
            Get
                Return ResourceManager.GetString("strFinalVs2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strForce() As String
            Get
                Return ResourceManager.GetString("strForce", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strFreq() As String
            Get
                Return ResourceManager.GetString("strFreq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaMax() As String
            Get
                Return ResourceManager.GetString("strGammaMax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaMaxCmp() As String
            Get
                Return ResourceManager.GetString("strGammaMaxCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaYZ() As String
            Get
                Return ResourceManager.GetString("strGammaYZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaYZCmp() As String
            Get
                Return ResourceManager.GetString("strGammaYZCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaZX() As String
            Get
                Return ResourceManager.GetString("strGammaZX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strGammaZXCmp() As String
            Get
                Return ResourceManager.GetString("strGammaZXCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strJKK() As String
            Get
                Return ResourceManager.GetString("strJKK", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLay() As String
            Get
                Return ResourceManager.GetString("strLay", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLayNo() As String
            Get
                Return ResourceManager.GetString("strLayNo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strLength() As String
            Get
                Return ResourceManager.GetString("strLength", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMass() As String
            Get
                Return ResourceManager.GetString("strMass", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMat() As String
            Get
                Return ResourceManager.GetString("strMat", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMat2() As String
            Get
                Return ResourceManager.GetString("strMat2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxr() As String
            Get
                Return ResourceManager.GetString("strMaxr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMaxr2() As String
            Get
                Return ResourceManager.GetString("strMaxr2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strMSFileFilter() As String
            Get
                Return ResourceManager.GetString("strMSFileFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strNewData() As String
            Get
                Return ResourceManager.GetString("strNewData", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpenMSFileTitle() As String
            Get
                Return ResourceManager.GetString("strOpenMSFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strOpInit() As String
            Get
                Return ResourceManager.GetString("strOpInit", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPeriod() As String
            Get
                Return ResourceManager.GetString("strPeriod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strPhase() As String
            Get
                Return ResourceManager.GetString("strPhase", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRacc() As String
            Get
                Return ResourceManager.GetString("strRacc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRacc2() As String
            Get
                Return ResourceManager.GetString("strRacc2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRdsp() As String
            Get
                Return ResourceManager.GetString("strRdsp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRdsp2() As String
            Get
                Return ResourceManager.GetString("strRdsp2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRvel() As String
            Get
                Return ResourceManager.GetString("strRvel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strRvel2() As String
            Get
                Return ResourceManager.GetString("strRvel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveMSFileTitle() As String
            Get
                Return ResourceManager.GetString("strSaveMSFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveOutListFilter() As String
            Get
                Return ResourceManager.GetString("strSaveOutListFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSaveOutListTitle() As String
            Get
                Return ResourceManager.GetString("strSaveOutListTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaX() As String
            Get
                Return ResourceManager.GetString("strSigmaX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaXCmp() As String
            Get
                Return ResourceManager.GetString("strSigmaXCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaY() As String
            Get
                Return ResourceManager.GetString("strSigmaY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaYCmp() As String
            Get
                Return ResourceManager.GetString("strSigmaYCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaZ() As String
            Get
                Return ResourceManager.GetString("strSigmaZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSigmaZCmp() As String
            Get
                Return ResourceManager.GetString("strSigmaZCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpec() As String
            Get
                Return ResourceManager.GetString("strSpec", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strSpec2() As String
            Get
                Return ResourceManager.GetString("strSpec2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrn() As String
            Get
                Return ResourceManager.GetString("strStrn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrn2() As String
            Get
                Return ResourceManager.GetString("strStrn2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrs() As String
            Get
                Return ResourceManager.GetString("strStrs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrs2() As String
            Get
                Return ResourceManager.GetString("strStrs2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrsB() As String
            Get
                Return ResourceManager.GetString("strStrsB", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strStrsT() As String
            Get
                Return ResourceManager.GetString("strStrsT", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauMax() As String
            Get
                Return ResourceManager.GetString("strTauMax", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauMaxCmp() As String
            Get
                Return ResourceManager.GetString("strTauMaxCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauYZ() As String
            Get
                Return ResourceManager.GetString("strTauYZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauYZCmp() As String
            Get
                Return ResourceManager.GetString("strTauYZCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauZX() As String
            Get
                Return ResourceManager.GetString("strTauZX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTauZXCmp() As String
            Get
                Return ResourceManager.GetString("strTauZXCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTime() As String
            Get
                Return ResourceManager.GetString("strTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTimeHst() As String
            Get
                Return ResourceManager.GetString("strTimeHst", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTimeHst2() As String
            Get
                Return ResourceManager.GetString("strTimeHst2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTimeOcc() As String
            Get
                Return ResourceManager.GetString("strTimeOcc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strTrial() As String
            Get
                Return ResourceManager.GetString("strTrial", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitAcc() As String
            Get
                Return ResourceManager.GetString("strUnitAcc", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitDamp() As String
            Get
                Return ResourceManager.GetString("strUnitDamp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitDeg() As String
            Get
                Return ResourceManager.GetString("strUnitDeg", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitDsp() As String
            Get
                Return ResourceManager.GetString("strUnitDsp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitElMdl() As String
            Get
                Return ResourceManager.GetString("strUnitElMdl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitErr() As String
            Get
                Return ResourceManager.GetString("strUnitErr", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitForce() As String
            Get
                Return ResourceManager.GetString("strUnitForce", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitFreq() As String
            Get
                Return ResourceManager.GetString("strUnitFreq", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitLen() As String
            Get
                Return ResourceManager.GetString("strUnitLen", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitMass() As String
            Get
                Return ResourceManager.GetString("strUnitMass", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitPercent() As String
            Get
                Return ResourceManager.GetString("strUnitPercent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitPeriod() As String
            Get
                Return ResourceManager.GetString("strUnitPeriod", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitStrn() As String
            Get
                Return ResourceManager.GetString("strUnitStrn", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitStrs() As String
            Get
                Return ResourceManager.GetString("strUnitStrs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitTime() As String
            Get
                Return ResourceManager.GetString("strUnitTime", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitVel() As String
            Get
                Return ResourceManager.GetString("strUnitVel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitWeight() As String
            Get
                Return ResourceManager.GetString("strUnitWeight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strUnitWVel() As String
            Get
                Return ResourceManager.GetString("strUnitWVel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVel() As String
            Get
                Return ResourceManager.GetString("strVel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVel2() As String
            Get
                Return ResourceManager.GetString("strVel2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strVerIs() As String
            Get
                Return ResourceManager.GetString("strVerIs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWaveFileFilter() As String
            Get
                Return ResourceManager.GetString("strWaveFileFilter", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWaveFileTitle() As String
            Get
                Return ResourceManager.GetString("strWaveFileTitle", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWeight() As String
            Get
                Return ResourceManager.GetString("strWeight", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strWVel() As String
            Get
                Return ResourceManager.GetString("strWVel", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strX() As String
            Get
                Return ResourceManager.GetString("strX", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXdir() As String
            Get
                Return ResourceManager.GetString("strXdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strXdirCmp() As String
            Get
                Return ResourceManager.GetString("strXdirCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strY() As String
            Get
                Return ResourceManager.GetString("strY", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYdir() As String
            Get
                Return ResourceManager.GetString("strYdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strYdirCmp() As String
            Get
                Return ResourceManager.GetString("strYdirCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZ() As String
            Get
                Return ResourceManager.GetString("strZ", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZdir() As String
            Get
                Return ResourceManager.GetString("strZdir", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property strZdirCmp() As String
            Get
                Return ResourceManager.GetString("strZdirCmp", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtBaseLayer() As String
            Get
                Return ResourceManager.GetString("txtBaseLayer", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtOutputNotice() As String
            Get
                Return ResourceManager.GetString("txtOutputNotice", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtOutputtingChart() As String
            Get
                Return ResourceManager.GetString("txtOutputtingChart", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtRunning() As String
            Get
                Return ResourceManager.GetString("txtRunning", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property txtRunningFileName() As String
            Get
                Return ResourceManager.GetString("txtRunningFileName", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unitOutH() As String
            Get
                Return ResourceManager.GetString("unitOutH", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unitOutStra() As String
            Get
                Return ResourceManager.GetString("unitOutStra", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unitOutVs() As String
            Get
                Return ResourceManager.GetString("unitOutVs", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unitOutWl() As String
            Get
                Return ResourceManager.GetString("unitOutWl", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property unitPercent() As String
            Get
                Return ResourceManager.GetString("unitPercent", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property wrnMsgOption() As String
            Get
                Return ResourceManager.GetString("wrnMsgOption", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
