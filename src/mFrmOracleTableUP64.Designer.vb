Partial Class mFrmOracleTableUP64
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "

    '解説: この呼び出しは、Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel
        Me.lblMemo1 = New System.Windows.Forms.Label
        Me.CntHP = New cntHaedPanel.cntHeadPanel
        Me.lbl処理区分 = New System.Windows.Forms.Label
        Me.SyohnPR = New System.Windows.Forms.Label
        Me.SYOHNPR_A = New System.Windows.Forms.Label
        Me.SyohnPR_SEQ_A = New System.Windows.Forms.Label
        Me.SyohnPR_SEQ = New System.Windows.Forms.Label
        Me.siire_site_a = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblHARAI_A = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSiire_NDATE = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblColorSizeName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblTenpo_Frikomi = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblTORIOKI = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblKIKAKUTR = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblKIKAKUMF = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbl081002_2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lbl081002_1 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbl081002_3 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lbl081002_4 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblSITZMNFLAG = New System.Windows.Forms.Label
        Me.仕入単価値引 = New System.Windows.Forms.Label
        Me.lblSITZN = New System.Windows.Forms.Label
        Me.仕入単価値引Ｔ = New System.Windows.Forms.Label
        Me.lblTOKBI_Taisyo = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblKISETU4 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lblEIGYO_KYAKU = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblLBDATA = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblURTZM_SENDFLAG = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TAGTR_CM = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.lblTAGTR_Tenpo = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblHINBANTAGTR_30 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblHINWARI = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblKMF_TENPO = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblBHNZAIHYO = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblHINWARI_Maker = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lblHACYU_tenpo = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblExChange = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblExChange_Siire = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblExChange_SITZT = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lblExChange_SITZM = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.lblExChange_IDOTZ = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblTenpoFCode = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblSyohn_KDATE = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblHINWARI_Waritu = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.lblEXCHANGE_Rate = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblHAMITU = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lblHinban_ColorPat = New System.Windows.Forms.Label
        Me.lblKMF_PID = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblSAINYU = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.lblSozai = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.lblTanFuri = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblSYUZEI = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.lblLBDATA_Hname = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblKAKUDoUp_SEQ = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lblKAKUDoUp_Table = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblHUkin_SSYOHN = New System.Windows.Forms.Label
        Me.lblHUkin_Syohn = New System.Windows.Forms.Label
        Me.lblHUkin_SYOHNPR = New System.Windows.Forms.Label
        Me.lblKMF_RPOINT = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.lblSyohn_HtDate = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.lblBSyohn = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.lblJYUTYU = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.lblJYUTYUSEQ = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.lblSYRITU = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.lblHTTZM = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.lblHTTZMSEQ = New System.Windows.Forms.Label
        Me.lblVVWEBHA = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.lblSyohn_Memo = New System.Windows.Forms.Label
        Me.lblVVWEBSE = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.lblVVWEBRE = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.lbl仕入明細売価桁数拡張 = New System.Windows.Forms.Label
        Me.Label61 = New System.Windows.Forms.Label
        Me.lbl商品名称60桁 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.lbl商品名称カナ60桁 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.lblKAURKAN = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label58 = New System.Windows.Forms.Label
        Me.lblKMF_Add_URIZAN_MEMO2 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.lblKMFSUB_CREATE = New System.Windows.Forms.Label
        Me.lblPosAction = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.lblPosFSC1 = New System.Windows.Forms.Label
        Me.lblPosFsc2 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.lblPosFSCS = New System.Windows.Forms.Label
        Me.lblPosTender = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.lblREQODR = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.lblKIKATR_Kubn = New System.Windows.Forms.Label
        Me.Label71 = New System.Windows.Forms.Label
        Me.lblHACYU_Send = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.lblSelreno = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.lblTalrarix = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.lblKINTAI = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.lblSyohn_Gazou = New System.Windows.Forms.Label
        Me.Label76 = New System.Windows.Forms.Label
        Me.lblURTZT_SEND = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.lblBankFuri = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.lblSiftTr_ADD = New System.Windows.Forms.Label
        Me.Label79 = New System.Windows.Forms.Label
        Me.lblBrilalioM = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.lblTenpoS = New System.Windows.Forms.Label
        Me.Label81 = New System.Windows.Forms.Label
        Me.lblSiireS = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.lblSyohnS = New System.Windows.Forms.Label
        Me.Label83 = New System.Windows.Forms.Label
        Me.lblKmfBkkubn = New System.Windows.Forms.Label
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.lblSYOHN_IDX_1 = New System.Windows.Forms.Label
        Me.lblTaxFree = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.lblBrilalioZ = New System.Windows.Forms.Label
        Me.Label87 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 0
        Me.CntFP.TabStop = False
        '
        'lblMemo1
        '
        Me.lblMemo1.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo1.ForeColor = System.Drawing.Color.Blue
        Me.lblMemo1.Location = New System.Drawing.Point(8, 596)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(996, 20)
        Me.lblMemo1.TabIndex = 0
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CntHP
        '
        Me.CntHP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CntHP.ForeColor = System.Drawing.Color.Red
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 0
        Me.CntHP.TabStop = False
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.LightGreen
        Me.lbl処理区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.ForeColor = System.Drawing.Color.Black
        Me.lbl処理区分.Location = New System.Drawing.Point(0, 60)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(256, 32)
        Me.lbl処理区分.TabIndex = 0
        '
        'SyohnPR
        '
        Me.SyohnPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SyohnPR.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyohnPR.ForeColor = System.Drawing.Color.Blue
        Me.SyohnPR.Location = New System.Drawing.Point(12, 100)
        Me.SyohnPR.Name = "SyohnPR"
        Me.SyohnPR.Size = New System.Drawing.Size(162, 16)
        Me.SyohnPR.TabIndex = 1
        Me.SyohnPR.Text = "商品変更履歴Table"
        Me.SyohnPR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SYOHNPR_A
        '
        Me.SYOHNPR_A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SYOHNPR_A.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SYOHNPR_A.ForeColor = System.Drawing.Color.OrangeRed
        Me.SYOHNPR_A.Location = New System.Drawing.Point(176, 100)
        Me.SYOHNPR_A.Name = "SYOHNPR_A"
        Me.SYOHNPR_A.Size = New System.Drawing.Size(60, 16)
        Me.SYOHNPR_A.TabIndex = 2
        Me.SYOHNPR_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SyohnPR_SEQ_A
        '
        Me.SyohnPR_SEQ_A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SyohnPR_SEQ_A.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyohnPR_SEQ_A.ForeColor = System.Drawing.Color.OrangeRed
        Me.SyohnPR_SEQ_A.Location = New System.Drawing.Point(176, 116)
        Me.SyohnPR_SEQ_A.Name = "SyohnPR_SEQ_A"
        Me.SyohnPR_SEQ_A.Size = New System.Drawing.Size(60, 16)
        Me.SyohnPR_SEQ_A.TabIndex = 4
        Me.SyohnPR_SEQ_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SyohnPR_SEQ
        '
        Me.SyohnPR_SEQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.SyohnPR_SEQ.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SyohnPR_SEQ.ForeColor = System.Drawing.Color.Blue
        Me.SyohnPR_SEQ.Location = New System.Drawing.Point(12, 116)
        Me.SyohnPR_SEQ.Name = "SyohnPR_SEQ"
        Me.SyohnPR_SEQ.Size = New System.Drawing.Size(162, 16)
        Me.SyohnPR_SEQ.TabIndex = 3
        Me.SyohnPR_SEQ.Text = "商品変更履歴SEQ"
        Me.SyohnPR_SEQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'siire_site_a
        '
        Me.siire_site_a.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.siire_site_a.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.siire_site_a.ForeColor = System.Drawing.Color.OrangeRed
        Me.siire_site_a.Location = New System.Drawing.Point(176, 132)
        Me.siire_site_a.Name = "siire_site_a"
        Me.siire_site_a.Size = New System.Drawing.Size(60, 16)
        Me.siire_site_a.TabIndex = 6
        Me.siire_site_a.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(12, 132)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "仕入先(支払予定日)項目"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHARAI_A
        '
        Me.lblHARAI_A.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHARAI_A.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHARAI_A.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHARAI_A.Location = New System.Drawing.Point(176, 148)
        Me.lblHARAI_A.Name = "lblHARAI_A"
        Me.lblHARAI_A.Size = New System.Drawing.Size(60, 16)
        Me.lblHARAI_A.TabIndex = 8
        Me.lblHARAI_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(12, 148)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "買掛支払予定Table"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSiire_NDATE
        '
        Me.lblSiire_NDATE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSiire_NDATE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiire_NDATE.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSiire_NDATE.Location = New System.Drawing.Point(176, 164)
        Me.lblSiire_NDATE.Name = "lblSiire_NDATE"
        Me.lblSiire_NDATE.Size = New System.Drawing.Size(60, 16)
        Me.lblSiire_NDATE.TabIndex = 10
        Me.lblSiire_NDATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(12, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(162, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "仕入先(支払予定日)項目"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblColorSizeName
        '
        Me.lblColorSizeName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblColorSizeName.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColorSizeName.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblColorSizeName.Location = New System.Drawing.Point(176, 180)
        Me.lblColorSizeName.Name = "lblColorSizeName"
        Me.lblColorSizeName.Size = New System.Drawing.Size(60, 16)
        Me.lblColorSizeName.TabIndex = 12
        Me.lblColorSizeName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(12, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(162, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "明細(カラー・サイズ)名称項目"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpo_Frikomi
        '
        Me.lblTenpo_Frikomi.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTenpo_Frikomi.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpo_Frikomi.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTenpo_Frikomi.Location = New System.Drawing.Point(176, 196)
        Me.lblTenpo_Frikomi.Name = "lblTenpo_Frikomi"
        Me.lblTenpo_Frikomi.Size = New System.Drawing.Size(60, 16)
        Me.lblTenpo_Frikomi.TabIndex = 14
        Me.lblTenpo_Frikomi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(12, 196)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(162, 16)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "店舗(振込先)項目"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTORIOKI
        '
        Me.lblTORIOKI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTORIOKI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTORIOKI.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTORIOKI.Location = New System.Drawing.Point(176, 212)
        Me.lblTORIOKI.Name = "lblTORIOKI"
        Me.lblTORIOKI.Size = New System.Drawing.Size(60, 16)
        Me.lblTORIOKI.TabIndex = 16
        Me.lblTORIOKI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(12, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(162, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "取置明細(合計) Table"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAKUTR
        '
        Me.lblKIKAKUTR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKIKAKUTR.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAKUTR.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKIKAKUTR.Location = New System.Drawing.Point(176, 244)
        Me.lblKIKAKUTR.Name = "lblKIKAKUTR"
        Me.lblKIKAKUTR.Size = New System.Drawing.Size(60, 16)
        Me.lblKIKAKUTR.TabIndex = 20
        Me.lblKIKAKUTR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(12, 244)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(162, 16)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "企画ﾄﾗﾝｻﾞｸｼｮﾝTable"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKAKUMF
        '
        Me.lblKIKAKUMF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKIKAKUMF.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKAKUMF.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKIKAKUMF.Location = New System.Drawing.Point(176, 228)
        Me.lblKIKAKUMF.Name = "lblKIKAKUMF"
        Me.lblKIKAKUMF.Size = New System.Drawing.Size(60, 16)
        Me.lblKIKAKUMF.TabIndex = 18
        Me.lblKIKAKUMF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(12, 228)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(162, 16)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "企画ﾏｽﾀｰTable"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl081002_2
        '
        Me.lbl081002_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl081002_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl081002_2.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl081002_2.Location = New System.Drawing.Point(176, 276)
        Me.lbl081002_2.Name = "lbl081002_2"
        Me.lbl081002_2.Size = New System.Drawing.Size(60, 16)
        Me.lbl081002_2.TabIndex = 24
        Me.lbl081002_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(12, 276)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(162, 16)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "発注明細(ｻｲｽﾞﾊﾟﾀｰﾝポジション)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl081002_1
        '
        Me.lbl081002_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl081002_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl081002_1.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl081002_1.Location = New System.Drawing.Point(176, 260)
        Me.lbl081002_1.Name = "lbl081002_1"
        Me.lbl081002_1.Size = New System.Drawing.Size(60, 16)
        Me.lbl081002_1.TabIndex = 22
        Me.lbl081002_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(12, 260)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(162, 16)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "品番(カラー定価サイズパターン)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl081002_3
        '
        Me.lbl081002_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl081002_3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl081002_3.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl081002_3.Location = New System.Drawing.Point(176, 292)
        Me.lbl081002_3.Name = "lbl081002_3"
        Me.lbl081002_3.Size = New System.Drawing.Size(60, 16)
        Me.lbl081002_3.TabIndex = 26
        Me.lbl081002_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(12, 292)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(162, 16)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "仕入明細(ｻｲｽﾞﾊﾟﾀｰﾝポジション)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl081002_4
        '
        Me.lbl081002_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl081002_4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl081002_4.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl081002_4.Location = New System.Drawing.Point(176, 308)
        Me.lbl081002_4.Name = "lbl081002_4"
        Me.lbl081002_4.Size = New System.Drawing.Size(60, 16)
        Me.lbl081002_4.TabIndex = 28
        Me.lbl081002_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(12, 308)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(162, 16)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "仕入履歴(ｻｲｽﾞﾊﾟﾀｰﾝポジション)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSITZMNFLAG
        '
        Me.lblSITZMNFLAG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSITZMNFLAG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSITZMNFLAG.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSITZMNFLAG.Location = New System.Drawing.Point(176, 324)
        Me.lblSITZMNFLAG.Name = "lblSITZMNFLAG"
        Me.lblSITZMNFLAG.Size = New System.Drawing.Size(60, 16)
        Me.lblSITZMNFLAG.TabIndex = 30
        Me.lblSITZMNFLAG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '仕入単価値引
        '
        Me.仕入単価値引.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.仕入単価値引.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.仕入単価値引.ForeColor = System.Drawing.Color.Blue
        Me.仕入単価値引.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.仕入単価値引.Location = New System.Drawing.Point(12, 324)
        Me.仕入単価値引.Name = "仕入単価値引"
        Me.仕入単価値引.Size = New System.Drawing.Size(162, 16)
        Me.仕入単価値引.TabIndex = 29
        Me.仕入単価値引.Text = "仕入単価値引(SITZM,SIPRM)"
        Me.仕入単価値引.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSITZN
        '
        Me.lblSITZN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSITZN.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSITZN.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSITZN.Location = New System.Drawing.Point(176, 340)
        Me.lblSITZN.Name = "lblSITZN"
        Me.lblSITZN.Size = New System.Drawing.Size(60, 16)
        Me.lblSITZN.TabIndex = 32
        Me.lblSITZN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '仕入単価値引Ｔ
        '
        Me.仕入単価値引Ｔ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.仕入単価値引Ｔ.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.仕入単価値引Ｔ.ForeColor = System.Drawing.Color.Blue
        Me.仕入単価値引Ｔ.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.仕入単価値引Ｔ.Location = New System.Drawing.Point(12, 340)
        Me.仕入単価値引Ｔ.Name = "仕入単価値引Ｔ"
        Me.仕入単価値引Ｔ.Size = New System.Drawing.Size(162, 16)
        Me.仕入単価値引Ｔ.TabIndex = 31
        Me.仕入単価値引Ｔ.Text = "仕入単価値引ﾃｰﾌﾞﾙ"
        Me.仕入単価値引Ｔ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTOKBI_Taisyo
        '
        Me.lblTOKBI_Taisyo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTOKBI_Taisyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTOKBI_Taisyo.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTOKBI_Taisyo.Location = New System.Drawing.Point(176, 356)
        Me.lblTOKBI_Taisyo.Name = "lblTOKBI_Taisyo"
        Me.lblTOKBI_Taisyo.Size = New System.Drawing.Size(60, 16)
        Me.lblTOKBI_Taisyo.TabIndex = 34
        Me.lblTOKBI_Taisyo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(12, 356)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(162, 16)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "特売ＴＲ(対象)追加"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKISETU4
        '
        Me.lblKISETU4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKISETU4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKISETU4.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKISETU4.Location = New System.Drawing.Point(176, 372)
        Me.lblKISETU4.Name = "lblKISETU4"
        Me.lblKISETU4.Size = New System.Drawing.Size(60, 16)
        Me.lblKISETU4.TabIndex = 36
        Me.lblKISETU4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(12, 372)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(162, 16)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "季節４桁対応"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEIGYO_KYAKU
        '
        Me.lblEIGYO_KYAKU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEIGYO_KYAKU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEIGYO_KYAKU.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblEIGYO_KYAKU.Location = New System.Drawing.Point(176, 388)
        Me.lblEIGYO_KYAKU.Name = "lblEIGYO_KYAKU"
        Me.lblEIGYO_KYAKU.Size = New System.Drawing.Size(60, 16)
        Me.lblEIGYO_KYAKU.TabIndex = 38
        Me.lblEIGYO_KYAKU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(12, 388)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(162, 16)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "営業に客数追加"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLBDATA
        '
        Me.lblLBDATA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLBDATA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLBDATA.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblLBDATA.Location = New System.Drawing.Point(176, 404)
        Me.lblLBDATA.Name = "lblLBDATA"
        Me.lblLBDATA.Size = New System.Drawing.Size(60, 16)
        Me.lblLBDATA.TabIndex = 40
        Me.lblLBDATA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(12, 404)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(162, 16)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "ラベル印字データTable"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblURTZM_SENDFLAG
        '
        Me.lblURTZM_SENDFLAG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblURTZM_SENDFLAG.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblURTZM_SENDFLAG.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblURTZM_SENDFLAG.Location = New System.Drawing.Point(176, 420)
        Me.lblURTZM_SENDFLAG.Name = "lblURTZM_SENDFLAG"
        Me.lblURTZM_SENDFLAG.Size = New System.Drawing.Size(60, 16)
        Me.lblURTZM_SENDFLAG.TabIndex = 42
        Me.lblURTZM_SENDFLAG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(12, 420)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(162, 16)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "売上明細送信フラグ追加"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TAGTR_CM
        '
        Me.TAGTR_CM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.TAGTR_CM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TAGTR_CM.ForeColor = System.Drawing.Color.OrangeRed
        Me.TAGTR_CM.Location = New System.Drawing.Point(176, 436)
        Me.TAGTR_CM.Name = "TAGTR_CM"
        Me.TAGTR_CM.Size = New System.Drawing.Size(60, 16)
        Me.TAGTR_CM.TabIndex = 44
        Me.TAGTR_CM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(12, 436)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(162, 16)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "タグＴＲ(コメント 定価)　追加" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTAGTR_Tenpo
        '
        Me.lblTAGTR_Tenpo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTAGTR_Tenpo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTAGTR_Tenpo.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTAGTR_Tenpo.Location = New System.Drawing.Point(176, 452)
        Me.lblTAGTR_Tenpo.Name = "lblTAGTR_Tenpo"
        Me.lblTAGTR_Tenpo.Size = New System.Drawing.Size(60, 16)
        Me.lblTAGTR_Tenpo.TabIndex = 46
        Me.lblTAGTR_Tenpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(12, 452)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(162, 16)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "タグTR　店舗 3,0>5.0"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHINBANTAGTR_30
        '
        Me.lblHINBANTAGTR_30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHINBANTAGTR_30.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINBANTAGTR_30.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHINBANTAGTR_30.Location = New System.Drawing.Point(176, 468)
        Me.lblHINBANTAGTR_30.Name = "lblHINBANTAGTR_30"
        Me.lblHINBANTAGTR_30.Size = New System.Drawing.Size(60, 16)
        Me.lblHINBANTAGTR_30.TabIndex = 48
        Me.lblHINBANTAGTR_30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(12, 468)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(162, 16)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "品番・タグTR　名称30"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHINWARI
        '
        Me.lblHINWARI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHINWARI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINWARI.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHINWARI.Location = New System.Drawing.Point(176, 484)
        Me.lblHINWARI.Name = "lblHINWARI"
        Me.lblHINWARI.Size = New System.Drawing.Size(60, 16)
        Me.lblHINWARI.TabIndex = 50
        Me.lblHINWARI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(12, 484)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(162, 16)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "品番割引"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMF_TENPO
        '
        Me.lblKMF_TENPO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKMF_TENPO.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMF_TENPO.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKMF_TENPO.Location = New System.Drawing.Point(176, 500)
        Me.lblKMF_TENPO.Name = "lblKMF_TENPO"
        Me.lblKMF_TENPO.Size = New System.Drawing.Size(60, 16)
        Me.lblKMF_TENPO.TabIndex = 52
        Me.lblKMF_TENPO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Blue
        Me.Label23.Location = New System.Drawing.Point(12, 500)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(162, 16)
        Me.Label23.TabIndex = 51
        Me.Label23.Text = "顧客店舗"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBHNZAIHYO
        '
        Me.lblBHNZAIHYO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBHNZAIHYO.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBHNZAIHYO.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblBHNZAIHYO.Location = New System.Drawing.Point(176, 516)
        Me.lblBHNZAIHYO.Name = "lblBHNZAIHYO"
        Me.lblBHNZAIHYO.Size = New System.Drawing.Size(60, 16)
        Me.lblBHNZAIHYO.TabIndex = 53
        Me.lblBHNZAIHYO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 516)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(162, 16)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "売変売価在庫評価"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHINWARI_Maker
        '
        Me.lblHINWARI_Maker.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHINWARI_Maker.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINWARI_Maker.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHINWARI_Maker.Location = New System.Drawing.Point(176, 532)
        Me.lblHINWARI_Maker.Name = "lblHINWARI_Maker"
        Me.lblHINWARI_Maker.Size = New System.Drawing.Size(60, 16)
        Me.lblHINWARI_Maker.TabIndex = 56
        Me.lblHINWARI_Maker.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(12, 532)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(162, 16)
        Me.Label25.TabIndex = 55
        Me.Label25.Text = "品番割引（Maker追加)"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHACYU_tenpo
        '
        Me.lblHACYU_tenpo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHACYU_tenpo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHACYU_tenpo.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHACYU_tenpo.Location = New System.Drawing.Point(176, 548)
        Me.lblHACYU_tenpo.Name = "lblHACYU_tenpo"
        Me.lblHACYU_tenpo.Size = New System.Drawing.Size(60, 16)
        Me.lblHACYU_tenpo.TabIndex = 58
        Me.lblHACYU_tenpo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(12, 548)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(162, 16)
        Me.Label26.TabIndex = 57
        Me.Label26.Text = "発注明細　店舗 3,0>5.0"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExChange
        '
        Me.lblExChange.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExChange.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExChange.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblExChange.Location = New System.Drawing.Point(176, 564)
        Me.lblExChange.Name = "lblExChange"
        Me.lblExChange.Size = New System.Drawing.Size(60, 16)
        Me.lblExChange.TabIndex = 60
        Me.lblExChange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(12, 564)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(162, 16)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "為替マスター"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExChange_Siire
        '
        Me.lblExChange_Siire.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExChange_Siire.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExChange_Siire.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblExChange_Siire.Location = New System.Drawing.Point(408, 98)
        Me.lblExChange_Siire.Name = "lblExChange_Siire"
        Me.lblExChange_Siire.Size = New System.Drawing.Size(58, 16)
        Me.lblExChange_Siire.TabIndex = 62
        Me.lblExChange_Siire.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Blue
        Me.Label28.Location = New System.Drawing.Point(244, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(162, 16)
        Me.Label28.TabIndex = 61
        Me.Label28.Text = "為替 仕入先マスター"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExChange_SITZT
        '
        Me.lblExChange_SITZT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExChange_SITZT.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExChange_SITZT.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblExChange_SITZT.Location = New System.Drawing.Point(408, 114)
        Me.lblExChange_SITZT.Name = "lblExChange_SITZT"
        Me.lblExChange_SITZT.Size = New System.Drawing.Size(58, 16)
        Me.lblExChange_SITZT.TabIndex = 64
        Me.lblExChange_SITZT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(244, 116)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(162, 16)
        Me.Label29.TabIndex = 63
        Me.Label29.Text = "為替 仕入合計"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExChange_SITZM
        '
        Me.lblExChange_SITZM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExChange_SITZM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExChange_SITZM.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblExChange_SITZM.Location = New System.Drawing.Point(408, 130)
        Me.lblExChange_SITZM.Name = "lblExChange_SITZM"
        Me.lblExChange_SITZM.Size = New System.Drawing.Size(58, 16)
        Me.lblExChange_SITZM.TabIndex = 66
        Me.lblExChange_SITZM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Blue
        Me.Label30.Location = New System.Drawing.Point(244, 132)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(162, 16)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "為替 仕入明細"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExChange_IDOTZ
        '
        Me.lblExChange_IDOTZ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblExChange_IDOTZ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExChange_IDOTZ.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblExChange_IDOTZ.Location = New System.Drawing.Point(408, 146)
        Me.lblExChange_IDOTZ.Name = "lblExChange_IDOTZ"
        Me.lblExChange_IDOTZ.Size = New System.Drawing.Size(58, 16)
        Me.lblExChange_IDOTZ.TabIndex = 68
        Me.lblExChange_IDOTZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Blue
        Me.Label31.Location = New System.Drawing.Point(244, 148)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(162, 16)
        Me.Label31.TabIndex = 67
        Me.Label31.Text = "為替 移動明細"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpoFCode
        '
        Me.lblTenpoFCode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTenpoFCode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoFCode.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTenpoFCode.Location = New System.Drawing.Point(408, 162)
        Me.lblTenpoFCode.Name = "lblTenpoFCode"
        Me.lblTenpoFCode.Size = New System.Drawing.Size(58, 16)
        Me.lblTenpoFCode.TabIndex = 70
        Me.lblTenpoFCode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(244, 164)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(162, 16)
        Me.Label32.TabIndex = 69
        Me.Label32.Text = "店舗ﾏｽﾀｰ 銀行＆支店コード"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyohn_KDATE
        '
        Me.lblSyohn_KDATE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSyohn_KDATE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohn_KDATE.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSyohn_KDATE.Location = New System.Drawing.Point(408, 178)
        Me.lblSyohn_KDATE.Name = "lblSyohn_KDATE"
        Me.lblSyohn_KDATE.Size = New System.Drawing.Size(58, 16)
        Me.lblSyohn_KDATE.TabIndex = 72
        Me.lblSyohn_KDATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label33.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(244, 180)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(162, 16)
        Me.Label33.TabIndex = 71
        Me.Label33.Text = "商品ﾏｽﾀｰ 決済日付"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHINWARI_Waritu
        '
        Me.lblHINWARI_Waritu.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHINWARI_Waritu.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINWARI_Waritu.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHINWARI_Waritu.Location = New System.Drawing.Point(408, 194)
        Me.lblHINWARI_Waritu.Name = "lblHINWARI_Waritu"
        Me.lblHINWARI_Waritu.Size = New System.Drawing.Size(58, 16)
        Me.lblHINWARI_Waritu.TabIndex = 74
        Me.lblHINWARI_Waritu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Blue
        Me.Label34.Location = New System.Drawing.Point(244, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(162, 16)
        Me.Label34.TabIndex = 73
        Me.Label34.Text = "品番割引(割引率)"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEXCHANGE_Rate
        '
        Me.lblEXCHANGE_Rate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblEXCHANGE_Rate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEXCHANGE_Rate.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblEXCHANGE_Rate.Location = New System.Drawing.Point(408, 210)
        Me.lblEXCHANGE_Rate.Name = "lblEXCHANGE_Rate"
        Me.lblEXCHANGE_Rate.Size = New System.Drawing.Size(58, 16)
        Me.lblEXCHANGE_Rate.TabIndex = 76
        Me.lblEXCHANGE_Rate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(244, 212)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(162, 16)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "為替マスター（レート変更)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHAMITU
        '
        Me.lblHAMITU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHAMITU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHAMITU.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHAMITU.Location = New System.Drawing.Point(408, 226)
        Me.lblHAMITU.Name = "lblHAMITU"
        Me.lblHAMITU.Size = New System.Drawing.Size(58, 16)
        Me.lblHAMITU.TabIndex = 78
        Me.lblHAMITU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label36
        '
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label36.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(244, 228)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(162, 16)
        Me.Label36.TabIndex = 77
        Me.Label36.Text = "発注見積"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label24.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(244, 244)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(162, 16)
        Me.Label24.TabIndex = 79
        Me.Label24.Text = "品番ﾏｽﾀｰ カラーパターン"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHinban_ColorPat
        '
        Me.lblHinban_ColorPat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHinban_ColorPat.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHinban_ColorPat.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHinban_ColorPat.Location = New System.Drawing.Point(408, 242)
        Me.lblHinban_ColorPat.Name = "lblHinban_ColorPat"
        Me.lblHinban_ColorPat.Size = New System.Drawing.Size(58, 16)
        Me.lblHinban_ColorPat.TabIndex = 80
        Me.lblHinban_ColorPat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMF_PID
        '
        Me.lblKMF_PID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKMF_PID.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMF_PID.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKMF_PID.Location = New System.Drawing.Point(408, 258)
        Me.lblKMF_PID.Name = "lblKMF_PID"
        Me.lblKMF_PID.Size = New System.Drawing.Size(58, 16)
        Me.lblKMF_PID.TabIndex = 82
        Me.lblKMF_PID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(244, 260)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(162, 16)
        Me.Label38.TabIndex = 81
        Me.Label38.Text = "商品ﾏｽﾀｰ　携帯関係"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSAINYU
        '
        Me.lblSAINYU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSAINYU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSAINYU.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSAINYU.Location = New System.Drawing.Point(408, 274)
        Me.lblSAINYU.Name = "lblSAINYU"
        Me.lblSAINYU.Size = New System.Drawing.Size(58, 16)
        Me.lblSAINYU.TabIndex = 84
        Me.lblSAINYU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(244, 276)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(162, 16)
        Me.Label39.TabIndex = 83
        Me.Label39.Text = "再入荷予定　新規"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSozai
        '
        Me.lblSozai.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSozai.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSozai.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSozai.Location = New System.Drawing.Point(408, 290)
        Me.lblSozai.Name = "lblSozai"
        Me.lblSozai.Size = New System.Drawing.Size(58, 16)
        Me.lblSozai.TabIndex = 86
        Me.lblSozai.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label40.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Blue
        Me.Label40.Location = New System.Drawing.Point(244, 292)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(162, 16)
        Me.Label40.TabIndex = 85
        Me.Label40.Text = "素材　新規"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTanFuri
        '
        Me.lblTanFuri.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTanFuri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTanFuri.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTanFuri.Location = New System.Drawing.Point(408, 306)
        Me.lblTanFuri.Name = "lblTanFuri"
        Me.lblTanFuri.Size = New System.Drawing.Size(58, 16)
        Me.lblTanFuri.TabIndex = 88
        Me.lblTanFuri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label41.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Blue
        Me.Label41.Location = New System.Drawing.Point(244, 308)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(162, 16)
        Me.Label41.TabIndex = 87
        Me.Label41.Text = "担当者売上振替　新規"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSYUZEI
        '
        Me.lblSYUZEI.AccessibleName = "  "
        Me.lblSYUZEI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSYUZEI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSYUZEI.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSYUZEI.Location = New System.Drawing.Point(408, 322)
        Me.lblSYUZEI.Name = "lblSYUZEI"
        Me.lblSYUZEI.Size = New System.Drawing.Size(58, 16)
        Me.lblSYUZEI.TabIndex = 90
        Me.lblSYUZEI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label42.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(244, 324)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(162, 16)
        Me.Label42.TabIndex = 89
        Me.Label42.Text = "酒税報告書　新規"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLBDATA_Hname
        '
        Me.lblLBDATA_Hname.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblLBDATA_Hname.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblLBDATA_Hname.Location = New System.Drawing.Point(408, 338)
        Me.lblLBDATA_Hname.Name = "lblLBDATA_Hname"
        Me.lblLBDATA_Hname.Size = New System.Drawing.Size(58, 16)
        Me.lblLBDATA_Hname.TabIndex = 92
        Me.lblLBDATA_Hname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label37.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(244, 338)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(162, 16)
        Me.Label37.TabIndex = 91
        Me.Label37.Text = "ラベル印字 追加（表示名称他)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKAKUDoUp_SEQ
        '
        Me.lblKAKUDoUp_SEQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKAKUDoUp_SEQ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKAKUDoUp_SEQ.Location = New System.Drawing.Point(408, 354)
        Me.lblKAKUDoUp_SEQ.Name = "lblKAKUDoUp_SEQ"
        Me.lblKAKUDoUp_SEQ.Size = New System.Drawing.Size(58, 16)
        Me.lblKAKUDoUp_SEQ.TabIndex = 94
        Me.lblKAKUDoUp_SEQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label44.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Blue
        Me.Label44.Location = New System.Drawing.Point(244, 354)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(162, 16)
        Me.Label44.TabIndex = 93
        Me.Label44.Text = "格下格上　連番"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKAKUDoUp_Table
        '
        Me.lblKAKUDoUp_Table.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKAKUDoUp_Table.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKAKUDoUp_Table.Location = New System.Drawing.Point(408, 370)
        Me.lblKAKUDoUp_Table.Name = "lblKAKUDoUp_Table"
        Me.lblKAKUDoUp_Table.Size = New System.Drawing.Size(58, 16)
        Me.lblKAKUDoUp_Table.TabIndex = 96
        Me.lblKAKUDoUp_Table.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label46
        '
        Me.Label46.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label46.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Blue
        Me.Label46.Location = New System.Drawing.Point(244, 370)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(162, 16)
        Me.Label46.TabIndex = 95
        Me.Label46.Text = "格下格上　テーブル"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label43.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(244, 402)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(162, 16)
        Me.Label43.TabIndex = 98
        Me.Label43.Text = "販売単価１０(送信商品)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label45
        '
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label45.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Blue
        Me.Label45.Location = New System.Drawing.Point(244, 386)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(162, 16)
        Me.Label45.TabIndex = 97
        Me.Label45.Text = "販売単価１０(商品)"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label47
        '
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label47.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Blue
        Me.Label47.Location = New System.Drawing.Point(244, 418)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(162, 16)
        Me.Label47.TabIndex = 99
        Me.Label47.Text = "販売単価１０(商品履歴)"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHUkin_SSYOHN
        '
        Me.lblHUkin_SSYOHN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHUkin_SSYOHN.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHUkin_SSYOHN.Location = New System.Drawing.Point(408, 402)
        Me.lblHUkin_SSYOHN.Name = "lblHUkin_SSYOHN"
        Me.lblHUkin_SSYOHN.Size = New System.Drawing.Size(58, 16)
        Me.lblHUkin_SSYOHN.TabIndex = 101
        Me.lblHUkin_SSYOHN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHUkin_Syohn
        '
        Me.lblHUkin_Syohn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHUkin_Syohn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHUkin_Syohn.Location = New System.Drawing.Point(408, 386)
        Me.lblHUkin_Syohn.Name = "lblHUkin_Syohn"
        Me.lblHUkin_Syohn.Size = New System.Drawing.Size(58, 16)
        Me.lblHUkin_Syohn.TabIndex = 100
        Me.lblHUkin_Syohn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHUkin_SYOHNPR
        '
        Me.lblHUkin_SYOHNPR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHUkin_SYOHNPR.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHUkin_SYOHNPR.Location = New System.Drawing.Point(408, 418)
        Me.lblHUkin_SYOHNPR.Name = "lblHUkin_SYOHNPR"
        Me.lblHUkin_SYOHNPR.Size = New System.Drawing.Size(58, 16)
        Me.lblHUkin_SYOHNPR.TabIndex = 102
        Me.lblHUkin_SYOHNPR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMF_RPOINT
        '
        Me.lblKMF_RPOINT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKMF_RPOINT.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMF_RPOINT.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKMF_RPOINT.Location = New System.Drawing.Point(408, 434)
        Me.lblKMF_RPOINT.Name = "lblKMF_RPOINT"
        Me.lblKMF_RPOINT.Size = New System.Drawing.Size(58, 16)
        Me.lblKMF_RPOINT.TabIndex = 104
        Me.lblKMF_RPOINT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label49.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(244, 434)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(162, 16)
        Me.Label49.TabIndex = 103
        Me.Label49.Text = "累積ポイント　追加"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyohn_HtDate
        '
        Me.lblSyohn_HtDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSyohn_HtDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohn_HtDate.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSyohn_HtDate.Location = New System.Drawing.Point(408, 450)
        Me.lblSyohn_HtDate.Name = "lblSyohn_HtDate"
        Me.lblSyohn_HtDate.Size = New System.Drawing.Size(58, 16)
        Me.lblSyohn_HtDate.TabIndex = 106
        Me.lblSyohn_HtDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label50.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Blue
        Me.Label50.Location = New System.Drawing.Point(244, 450)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(162, 16)
        Me.Label50.TabIndex = 105
        Me.Label50.Text = "商品　日付２"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBSyohn
        '
        Me.lblBSyohn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBSyohn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBSyohn.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblBSyohn.Location = New System.Drawing.Point(408, 466)
        Me.lblBSyohn.Name = "lblBSyohn"
        Me.lblBSyohn.Size = New System.Drawing.Size(58, 16)
        Me.lblBSyohn.TabIndex = 108
        Me.lblBSyohn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label51.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Blue
        Me.Label51.Location = New System.Drawing.Point(244, 466)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(162, 16)
        Me.Label51.TabIndex = 107
        Me.Label51.Text = "速報商品　テーブル"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJYUTYU
        '
        Me.lblJYUTYU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblJYUTYU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJYUTYU.Location = New System.Drawing.Point(408, 498)
        Me.lblJYUTYU.Name = "lblJYUTYU"
        Me.lblJYUTYU.Size = New System.Drawing.Size(58, 16)
        Me.lblJYUTYU.TabIndex = 112
        Me.lblJYUTYU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label52
        '
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label52.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(244, 498)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(162, 16)
        Me.Label52.TabIndex = 111
        Me.Label52.Text = "受注明細　テーブル"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblJYUTYUSEQ
        '
        Me.lblJYUTYUSEQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblJYUTYUSEQ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJYUTYUSEQ.Location = New System.Drawing.Point(408, 482)
        Me.lblJYUTYUSEQ.Name = "lblJYUTYUSEQ"
        Me.lblJYUTYUSEQ.Size = New System.Drawing.Size(58, 16)
        Me.lblJYUTYUSEQ.TabIndex = 110
        Me.lblJYUTYUSEQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label54.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(244, 482)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(162, 16)
        Me.Label54.TabIndex = 109
        Me.Label54.Text = "受注明細　連番"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSYRITU
        '
        Me.lblSYRITU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSYRITU.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSYRITU.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSYRITU.Location = New System.Drawing.Point(408, 514)
        Me.lblSYRITU.Name = "lblSYRITU"
        Me.lblSYRITU.Size = New System.Drawing.Size(58, 16)
        Me.lblSYRITU.TabIndex = 114
        Me.lblSYRITU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label53.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Blue
        Me.Label53.Location = New System.Drawing.Point(244, 514)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(162, 16)
        Me.Label53.TabIndex = 113
        Me.Label53.Text = "商品掛率 ﾃｰﾌﾞﾙ"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(244, 546)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(162, 16)
        Me.Label48.TabIndex = 115
        Me.Label48.Text = "入出荷 ﾃｰﾌﾞﾙ"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHTTZM
        '
        Me.lblHTTZM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHTTZM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHTTZM.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHTTZM.Location = New System.Drawing.Point(408, 546)
        Me.lblHTTZM.Name = "lblHTTZM"
        Me.lblHTTZM.Size = New System.Drawing.Size(58, 16)
        Me.lblHTTZM.TabIndex = 116
        Me.lblHTTZM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label55
        '
        Me.Label55.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label55.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(244, 530)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(162, 16)
        Me.Label55.TabIndex = 117
        Me.Label55.Text = "入出荷　連番"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHTTZMSEQ
        '
        Me.lblHTTZMSEQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHTTZMSEQ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHTTZMSEQ.Location = New System.Drawing.Point(408, 530)
        Me.lblHTTZMSEQ.Name = "lblHTTZMSEQ"
        Me.lblHTTZMSEQ.Size = New System.Drawing.Size(58, 16)
        Me.lblHTTZMSEQ.TabIndex = 118
        Me.lblHTTZMSEQ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVVWEBHA
        '
        Me.lblVVWEBHA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVVWEBHA.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVVWEBHA.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblVVWEBHA.Location = New System.Drawing.Point(408, 562)
        Me.lblVVWEBHA.Name = "lblVVWEBHA"
        Me.lblVVWEBHA.Size = New System.Drawing.Size(58, 16)
        Me.lblVVWEBHA.TabIndex = 120
        Me.lblVVWEBHA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label57
        '
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label57.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Blue
        Me.Label57.Location = New System.Drawing.Point(244, 562)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(162, 16)
        Me.Label57.TabIndex = 119
        Me.Label57.Text = "VV WEB-EDI 発注"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label56
        '
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label56.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Blue
        Me.Label56.Location = New System.Drawing.Point(472, 98)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(166, 16)
        Me.Label56.TabIndex = 121
        Me.Label56.Text = "商品　メモ"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyohn_Memo
        '
        Me.lblSyohn_Memo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSyohn_Memo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohn_Memo.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSyohn_Memo.Location = New System.Drawing.Point(640, 98)
        Me.lblSyohn_Memo.Name = "lblSyohn_Memo"
        Me.lblSyohn_Memo.Size = New System.Drawing.Size(60, 16)
        Me.lblSyohn_Memo.TabIndex = 122
        Me.lblSyohn_Memo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVVWEBSE
        '
        Me.lblVVWEBSE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVVWEBSE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVVWEBSE.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblVVWEBSE.Location = New System.Drawing.Point(640, 114)
        Me.lblVVWEBSE.Name = "lblVVWEBSE"
        Me.lblVVWEBSE.Size = New System.Drawing.Size(60, 16)
        Me.lblVVWEBSE.TabIndex = 124
        Me.lblVVWEBSE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label59
        '
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label59.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(472, 114)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(166, 16)
        Me.Label59.TabIndex = 123
        Me.Label59.Text = "VV WEB-EDI 請求"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblVVWEBRE
        '
        Me.lblVVWEBRE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblVVWEBRE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVVWEBRE.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblVVWEBRE.Location = New System.Drawing.Point(640, 130)
        Me.lblVVWEBRE.Name = "lblVVWEBRE"
        Me.lblVVWEBRE.Size = New System.Drawing.Size(60, 16)
        Me.lblVVWEBRE.TabIndex = 126
        Me.lblVVWEBRE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label60
        '
        Me.Label60.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label60.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Blue
        Me.Label60.Location = New System.Drawing.Point(472, 130)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(166, 16)
        Me.Label60.TabIndex = 125
        Me.Label60.Text = "VV WEB-EDI 返品"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl仕入明細売価桁数拡張
        '
        Me.lbl仕入明細売価桁数拡張.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl仕入明細売価桁数拡張.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl仕入明細売価桁数拡張.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl仕入明細売価桁数拡張.Location = New System.Drawing.Point(640, 146)
        Me.lbl仕入明細売価桁数拡張.Name = "lbl仕入明細売価桁数拡張"
        Me.lbl仕入明細売価桁数拡張.Size = New System.Drawing.Size(60, 16)
        Me.lbl仕入明細売価桁数拡張.TabIndex = 128
        Me.lbl仕入明細売価桁数拡張.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label61.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(472, 146)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(166, 16)
        Me.Label61.TabIndex = 127
        Me.Label61.Text = "仕入明細 売単価の小数２桁"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl商品名称60桁
        '
        Me.lbl商品名称60桁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl商品名称60桁.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl商品名称60桁.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl商品名称60桁.Location = New System.Drawing.Point(640, 162)
        Me.lbl商品名称60桁.Name = "lbl商品名称60桁"
        Me.lbl商品名称60桁.Size = New System.Drawing.Size(60, 16)
        Me.lbl商品名称60桁.TabIndex = 130
        Me.lbl商品名称60桁.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label62.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Blue
        Me.Label62.Location = New System.Drawing.Point(472, 162)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(166, 16)
        Me.Label62.TabIndex = 129
        Me.Label62.Text = "商品ﾏ他　商品名称を60桁へ"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl商品名称カナ60桁
        '
        Me.lbl商品名称カナ60桁.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lbl商品名称カナ60桁.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl商品名称カナ60桁.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl商品名称カナ60桁.Location = New System.Drawing.Point(640, 178)
        Me.lbl商品名称カナ60桁.Name = "lbl商品名称カナ60桁"
        Me.lbl商品名称カナ60桁.Size = New System.Drawing.Size(60, 16)
        Me.lbl商品名称カナ60桁.TabIndex = 132
        Me.lbl商品名称カナ60桁.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label63.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Blue
        Me.Label63.Location = New System.Drawing.Point(472, 178)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(166, 16)
        Me.Label63.TabIndex = 131
        Me.Label63.Text = "商品ﾏ他　商品名称カナを60桁へ"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKAURKAN
        '
        Me.lblKAURKAN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKAURKAN.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKAURKAN.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKAURKAN.Location = New System.Drawing.Point(640, 192)
        Me.lblKAURKAN.Name = "lblKAURKAN"
        Me.lblKAURKAN.Size = New System.Drawing.Size(60, 16)
        Me.lblKAURKAN.TabIndex = 134
        Me.lblKAURKAN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label64
        '
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label64.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Blue
        Me.Label64.Location = New System.Drawing.Point(472, 192)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(166, 16)
        Me.Label64.TabIndex = 133
        Me.Label64.Text = "買掛売掛管理"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label58
        '
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label58.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Blue
        Me.Label58.Location = New System.Drawing.Point(472, 210)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(166, 16)
        Me.Label58.TabIndex = 133
        Me.Label58.Text = "顧客マスタ　売掛残、備考２追加"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMF_Add_URIZAN_MEMO2
        '
        Me.lblKMF_Add_URIZAN_MEMO2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKMF_Add_URIZAN_MEMO2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMF_Add_URIZAN_MEMO2.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKMF_Add_URIZAN_MEMO2.Location = New System.Drawing.Point(640, 210)
        Me.lblKMF_Add_URIZAN_MEMO2.Name = "lblKMF_Add_URIZAN_MEMO2"
        Me.lblKMF_Add_URIZAN_MEMO2.Size = New System.Drawing.Size(60, 16)
        Me.lblKMF_Add_URIZAN_MEMO2.TabIndex = 134
        Me.lblKMF_Add_URIZAN_MEMO2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label65
        '
        Me.Label65.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label65.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Blue
        Me.Label65.Location = New System.Drawing.Point(472, 226)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(166, 16)
        Me.Label65.TabIndex = 133
        Me.Label65.Text = "顧客サブマスタ 新規作成"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKMFSUB_CREATE
        '
        Me.lblKMFSUB_CREATE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKMFSUB_CREATE.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKMFSUB_CREATE.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKMFSUB_CREATE.Location = New System.Drawing.Point(640, 226)
        Me.lblKMFSUB_CREATE.Name = "lblKMFSUB_CREATE"
        Me.lblKMFSUB_CREATE.Size = New System.Drawing.Size(60, 16)
        Me.lblKMFSUB_CREATE.TabIndex = 134
        Me.lblKMFSUB_CREATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosAction
        '
        Me.lblPosAction.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosAction.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosAction.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPosAction.Location = New System.Drawing.Point(640, 244)
        Me.lblPosAction.Name = "lblPosAction"
        Me.lblPosAction.Size = New System.Drawing.Size(60, 16)
        Me.lblPosAction.TabIndex = 136
        Me.lblPosAction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label67
        '
        Me.Label67.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label67.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Blue
        Me.Label67.Location = New System.Drawing.Point(472, 244)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(166, 16)
        Me.Label67.TabIndex = 135
        Me.Label67.Text = "POSアクション"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosFSC1
        '
        Me.lblPosFSC1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosFSC1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosFSC1.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPosFSC1.Location = New System.Drawing.Point(640, 260)
        Me.lblPosFSC1.Name = "lblPosFSC1"
        Me.lblPosFSC1.Size = New System.Drawing.Size(60, 16)
        Me.lblPosFSC1.TabIndex = 138
        Me.lblPosFSC1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosFsc2
        '
        Me.lblPosFsc2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosFsc2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosFsc2.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPosFsc2.Location = New System.Drawing.Point(640, 276)
        Me.lblPosFsc2.Name = "lblPosFsc2"
        Me.lblPosFsc2.Size = New System.Drawing.Size(60, 16)
        Me.lblPosFsc2.TabIndex = 140
        Me.lblPosFsc2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label70
        '
        Me.Label70.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label70.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Blue
        Me.Label70.Location = New System.Drawing.Point(472, 276)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(166, 16)
        Me.Label70.TabIndex = 139
        Me.Label70.Text = "POSタッチパネル送信"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosFSCS
        '
        Me.lblPosFSCS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosFSCS.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosFSCS.ForeColor = System.Drawing.Color.Blue
        Me.lblPosFSCS.Location = New System.Drawing.Point(472, 260)
        Me.lblPosFSCS.Name = "lblPosFSCS"
        Me.lblPosFSCS.Size = New System.Drawing.Size(166, 16)
        Me.lblPosFSCS.TabIndex = 137
        Me.lblPosFSCS.Text = "POSタッチパネル"
        Me.lblPosFSCS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPosTender
        '
        Me.lblPosTender.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblPosTender.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPosTender.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblPosTender.Location = New System.Drawing.Point(640, 292)
        Me.lblPosTender.Name = "lblPosTender"
        Me.lblPosTender.Size = New System.Drawing.Size(60, 16)
        Me.lblPosTender.TabIndex = 142
        Me.lblPosTender.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label69
        '
        Me.Label69.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label69.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Blue
        Me.Label69.Location = New System.Drawing.Point(472, 292)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(166, 16)
        Me.Label69.TabIndex = 141
        Me.Label69.Text = "POSテンダーマシター"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblREQODR
        '
        Me.lblREQODR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblREQODR.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblREQODR.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblREQODR.Location = New System.Drawing.Point(640, 310)
        Me.lblREQODR.Name = "lblREQODR"
        Me.lblREQODR.Size = New System.Drawing.Size(60, 16)
        Me.lblREQODR.TabIndex = 144
        Me.lblREQODR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label68
        '
        Me.Label68.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label68.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Blue
        Me.Label68.Location = New System.Drawing.Point(472, 310)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(166, 16)
        Me.Label68.TabIndex = 143
        Me.Label68.Text = "予約注文"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKIKATR_Kubn
        '
        Me.lblKIKATR_Kubn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKIKATR_Kubn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKIKATR_Kubn.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKIKATR_Kubn.Location = New System.Drawing.Point(640, 328)
        Me.lblKIKATR_Kubn.Name = "lblKIKATR_Kubn"
        Me.lblKIKATR_Kubn.Size = New System.Drawing.Size(60, 16)
        Me.lblKIKATR_Kubn.TabIndex = 146
        Me.lblKIKATR_Kubn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Me.Label71.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label71.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Blue
        Me.Label71.Location = New System.Drawing.Point(472, 328)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(166, 16)
        Me.Label71.TabIndex = 145
        Me.Label71.Text = "企画TR　区分変更"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHACYU_Send
        '
        Me.lblHACYU_Send.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblHACYU_Send.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHACYU_Send.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblHACYU_Send.Location = New System.Drawing.Point(640, 346)
        Me.lblHACYU_Send.Name = "lblHACYU_Send"
        Me.lblHACYU_Send.Size = New System.Drawing.Size(60, 16)
        Me.lblHACYU_Send.TabIndex = 148
        Me.lblHACYU_Send.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label73
        '
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label73.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Blue
        Me.Label73.Location = New System.Drawing.Point(472, 346)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(166, 16)
        Me.Label73.TabIndex = 147
        Me.Label73.Text = "発注TR　送信ﾌﾗｸﾞ"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSelreno
        '
        Me.lblSelreno.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSelreno.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSelreno.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSelreno.Location = New System.Drawing.Point(640, 364)
        Me.lblSelreno.Name = "lblSelreno"
        Me.lblSelreno.Size = New System.Drawing.Size(60, 16)
        Me.lblSelreno.TabIndex = 150
        Me.lblSelreno.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label72
        '
        Me.Label72.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label72.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Blue
        Me.Label72.Location = New System.Drawing.Point(472, 364)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(166, 16)
        Me.Label72.TabIndex = 149
        Me.Label72.Text = "明細売掛"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTalrarix
        '
        Me.lblTalrarix.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTalrarix.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTalrarix.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTalrarix.Location = New System.Drawing.Point(640, 382)
        Me.lblTalrarix.Name = "lblTalrarix"
        Me.lblTalrarix.Size = New System.Drawing.Size(60, 16)
        Me.lblTalrarix.TabIndex = 152
        Me.lblTalrarix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label74
        '
        Me.Label74.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label74.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Blue
        Me.Label74.Location = New System.Drawing.Point(472, 382)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(166, 16)
        Me.Label74.TabIndex = 151
        Me.Label74.Text = "明細クラス 他"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKINTAI
        '
        Me.lblKINTAI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKINTAI.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKINTAI.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKINTAI.Location = New System.Drawing.Point(640, 400)
        Me.lblKINTAI.Name = "lblKINTAI"
        Me.lblKINTAI.Size = New System.Drawing.Size(60, 16)
        Me.lblKINTAI.TabIndex = 154
        Me.lblKINTAI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label75
        '
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label75.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(472, 400)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(166, 16)
        Me.Label75.TabIndex = 153
        Me.Label75.Text = "勤怠(MF,TR)"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyohn_Gazou
        '
        Me.lblSyohn_Gazou.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSyohn_Gazou.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohn_Gazou.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSyohn_Gazou.Location = New System.Drawing.Point(640, 418)
        Me.lblSyohn_Gazou.Name = "lblSyohn_Gazou"
        Me.lblSyohn_Gazou.Size = New System.Drawing.Size(60, 16)
        Me.lblSyohn_Gazou.TabIndex = 156
        Me.lblSyohn_Gazou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label76
        '
        Me.Label76.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label76.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.Blue
        Me.Label76.Location = New System.Drawing.Point(472, 418)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(166, 16)
        Me.Label76.TabIndex = 155
        Me.Label76.Text = "商品　画像ファイル名"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblURTZT_SEND
        '
        Me.lblURTZT_SEND.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblURTZT_SEND.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblURTZT_SEND.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblURTZT_SEND.Location = New System.Drawing.Point(640, 436)
        Me.lblURTZT_SEND.Name = "lblURTZT_SEND"
        Me.lblURTZT_SEND.Size = New System.Drawing.Size(60, 16)
        Me.lblURTZT_SEND.TabIndex = 158
        Me.lblURTZT_SEND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label77
        '
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label77.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(472, 436)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(166, 16)
        Me.Label77.TabIndex = 157
        Me.Label77.Text = "売上合計　送信ﾌﾗｸﾞ"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBankFuri
        '
        Me.lblBankFuri.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBankFuri.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBankFuri.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblBankFuri.Location = New System.Drawing.Point(640, 454)
        Me.lblBankFuri.Name = "lblBankFuri"
        Me.lblBankFuri.Size = New System.Drawing.Size(60, 16)
        Me.lblBankFuri.TabIndex = 160
        Me.lblBankFuri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label78
        '
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label78.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Blue
        Me.Label78.Location = New System.Drawing.Point(472, 454)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(166, 16)
        Me.Label78.TabIndex = 159
        Me.Label78.Text = "銀行振込CSV用"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSiftTr_ADD
        '
        Me.lblSiftTr_ADD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSiftTr_ADD.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiftTr_ADD.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSiftTr_ADD.Location = New System.Drawing.Point(640, 472)
        Me.lblSiftTr_ADD.Name = "lblSiftTr_ADD"
        Me.lblSiftTr_ADD.Size = New System.Drawing.Size(60, 16)
        Me.lblSiftTr_ADD.TabIndex = 162
        Me.lblSiftTr_ADD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label79.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Blue
        Me.Label79.Location = New System.Drawing.Point(472, 472)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(166, 16)
        Me.Label79.TabIndex = 161
        Me.Label79.Text = "勤怠TR 追加"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBrilalioM
        '
        Me.lblBrilalioM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBrilalioM.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBrilalioM.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblBrilalioM.Location = New System.Drawing.Point(640, 490)
        Me.lblBrilalioM.Name = "lblBrilalioM"
        Me.lblBrilalioM.Size = New System.Drawing.Size(60, 16)
        Me.lblBrilalioM.TabIndex = 164
        Me.lblBrilalioM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label80
        '
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label80.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.Blue
        Me.Label80.Location = New System.Drawing.Point(472, 490)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(166, 16)
        Me.Label80.TabIndex = 163
        Me.Label80.Text = "明細追加（S 追加)"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpoS
        '
        Me.lblTenpoS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTenpoS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoS.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTenpoS.Location = New System.Drawing.Point(640, 506)
        Me.lblTenpoS.Name = "lblTenpoS"
        Me.lblTenpoS.Size = New System.Drawing.Size(60, 16)
        Me.lblTenpoS.TabIndex = 166
        Me.lblTenpoS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label81
        '
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label81.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Blue
        Me.Label81.Location = New System.Drawing.Point(472, 506)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(166, 16)
        Me.Label81.TabIndex = 165
        Me.Label81.Text = "店舗MF（S 追加)"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSiireS
        '
        Me.lblSiireS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSiireS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiireS.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSiireS.Location = New System.Drawing.Point(640, 522)
        Me.lblSiireS.Name = "lblSiireS"
        Me.lblSiireS.Size = New System.Drawing.Size(60, 16)
        Me.lblSiireS.TabIndex = 168
        Me.lblSiireS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label82
        '
        Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label82.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(472, 522)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(166, 16)
        Me.Label82.TabIndex = 167
        Me.Label82.Text = "仕入MF（S 追加)"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSyohnS
        '
        Me.lblSyohnS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSyohnS.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohnS.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSyohnS.Location = New System.Drawing.Point(640, 538)
        Me.lblSyohnS.Name = "lblSyohnS"
        Me.lblSyohnS.Size = New System.Drawing.Size(60, 16)
        Me.lblSyohnS.TabIndex = 170
        Me.lblSyohnS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label83
        '
        Me.Label83.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label83.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Blue
        Me.Label83.Location = New System.Drawing.Point(472, 538)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(166, 16)
        Me.Label83.TabIndex = 169
        Me.Label83.Text = "商品MF（S 追加)"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKmfBkkubn
        '
        Me.lblKmfBkkubn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblKmfBkkubn.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKmfBkkubn.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblKmfBkkubn.Location = New System.Drawing.Point(640, 556)
        Me.lblKmfBkkubn.Name = "lblKmfBkkubn"
        Me.lblKmfBkkubn.Size = New System.Drawing.Size(60, 16)
        Me.lblKmfBkkubn.TabIndex = 172
        Me.lblKmfBkkubn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label84.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Blue
        Me.Label84.Location = New System.Drawing.Point(472, 556)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(166, 16)
        Me.Label84.TabIndex = 171
        Me.Label84.Text = "顧客MF　売価区分"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label66.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Blue
        Me.Label66.Location = New System.Drawing.Point(472, 572)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(166, 16)
        Me.Label66.TabIndex = 171
        Me.Label66.Text = "商品 インデックス(SYOHN_IDX_1)"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSYOHN_IDX_1
        '
        Me.lblSYOHN_IDX_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblSYOHN_IDX_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSYOHN_IDX_1.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblSYOHN_IDX_1.Location = New System.Drawing.Point(640, 572)
        Me.lblSYOHN_IDX_1.Name = "lblSYOHN_IDX_1"
        Me.lblSYOHN_IDX_1.Size = New System.Drawing.Size(60, 16)
        Me.lblSYOHN_IDX_1.TabIndex = 172
        Me.lblSYOHN_IDX_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTaxFree
        '
        Me.lblTaxFree.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblTaxFree.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTaxFree.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblTaxFree.Location = New System.Drawing.Point(872, 98)
        Me.lblTaxFree.Name = "lblTaxFree"
        Me.lblTaxFree.Size = New System.Drawing.Size(60, 16)
        Me.lblTaxFree.TabIndex = 174
        Me.lblTaxFree.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label86
        '
        Me.Label86.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label86.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.Blue
        Me.Label86.Location = New System.Drawing.Point(704, 98)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(166, 16)
        Me.Label86.TabIndex = 173
        Me.Label86.Text = "免税対応"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBrilalioZ
        '
        Me.lblBrilalioZ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblBrilalioZ.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBrilalioZ.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblBrilalioZ.Location = New System.Drawing.Point(872, 116)
        Me.lblBrilalioZ.Name = "lblBrilalioZ"
        Me.lblBrilalioZ.Size = New System.Drawing.Size(60, 16)
        Me.lblBrilalioZ.TabIndex = 176
        Me.lblBrilalioZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label87
        '
        Me.Label87.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Label87.Font = New System.Drawing.Font("MS UI Gothic", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Blue
        Me.Label87.Location = New System.Drawing.Point(704, 116)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(166, 16)
        Me.Label87.TabIndex = 175
        Me.Label87.Text = "在庫TR(S 追加)"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mFrmOracleTableUP64
        '
        Me.AccessibleName = " "
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1012, 712)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblBrilalioZ)
        Me.Controls.Add(Me.Label87)
        Me.Controls.Add(Me.lblTaxFree)
        Me.Controls.Add(Me.Label86)
        Me.Controls.Add(Me.lblSYOHN_IDX_1)
        Me.Controls.Add(Me.lblKmfBkkubn)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.lblSyohnS)
        Me.Controls.Add(Me.Label83)
        Me.Controls.Add(Me.lblSiireS)
        Me.Controls.Add(Me.Label82)
        Me.Controls.Add(Me.lblTenpoS)
        Me.Controls.Add(Me.Label81)
        Me.Controls.Add(Me.lblBrilalioM)
        Me.Controls.Add(Me.Label80)
        Me.Controls.Add(Me.lblSiftTr_ADD)
        Me.Controls.Add(Me.Label79)
        Me.Controls.Add(Me.lblBankFuri)
        Me.Controls.Add(Me.Label78)
        Me.Controls.Add(Me.lblURTZT_SEND)
        Me.Controls.Add(Me.Label77)
        Me.Controls.Add(Me.lblSyohn_Gazou)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.lblKINTAI)
        Me.Controls.Add(Me.Label75)
        Me.Controls.Add(Me.lblTalrarix)
        Me.Controls.Add(Me.Label74)
        Me.Controls.Add(Me.lblSelreno)
        Me.Controls.Add(Me.Label72)
        Me.Controls.Add(Me.lblHACYU_Send)
        Me.Controls.Add(Me.Label73)
        Me.Controls.Add(Me.lblKIKATR_Kubn)
        Me.Controls.Add(Me.Label71)
        Me.Controls.Add(Me.lblREQODR)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.lblPosTender)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.lblPosFsc2)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.lblPosFSC1)
        Me.Controls.Add(Me.lblPosFSCS)
        Me.Controls.Add(Me.lblPosAction)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.lblKMFSUB_CREATE)
        Me.Controls.Add(Me.lblKMF_Add_URIZAN_MEMO2)
        Me.Controls.Add(Me.lblKAURKAN)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.lbl商品名称カナ60桁)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.lbl商品名称60桁)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.lbl仕入明細売価桁数拡張)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.lblVVWEBRE)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.lblVVWEBSE)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.lblSyohn_Memo)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.lblVVWEBHA)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.lblHTTZMSEQ)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.lblHTTZM)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.lblSYRITU)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.lblJYUTYU)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.lblJYUTYUSEQ)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.lblBSyohn)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.lblSyohn_HtDate)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.lblKMF_RPOINT)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.lblHUkin_SYOHNPR)
        Me.Controls.Add(Me.lblHUkin_SSYOHN)
        Me.Controls.Add(Me.lblHUkin_Syohn)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.lblKAKUDoUp_Table)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.lblKAKUDoUp_SEQ)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.lblLBDATA_Hname)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.lblSYUZEI)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.lblTanFuri)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.lblSozai)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.lblSAINYU)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.lblKMF_PID)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.lblHinban_ColorPat)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lblHAMITU)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.lblEXCHANGE_Rate)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.lblHINWARI_Waritu)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.lblSyohn_KDATE)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.lblTenpoFCode)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.lblExChange_IDOTZ)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.lblExChange_SITZM)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblExChange_SITZT)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.lblExChange_Siire)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.lblExChange)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.lblHACYU_tenpo)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.lblHINWARI_Maker)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBHNZAIHYO)
        Me.Controls.Add(Me.lblKMF_TENPO)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.lblHINWARI)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lblHINBANTAGTR_30)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lblTAGTR_Tenpo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TAGTR_CM)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lblURTZM_SENDFLAG)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblLBDATA)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblEIGYO_KYAKU)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblKISETU4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lblTOKBI_Taisyo)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblSITZN)
        Me.Controls.Add(Me.仕入単価値引Ｔ)
        Me.Controls.Add(Me.lblSITZMNFLAG)
        Me.Controls.Add(Me.仕入単価値引)
        Me.Controls.Add(Me.lbl081002_4)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.lbl081002_3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lbl081002_2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lbl081002_1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblKIKAKUTR)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblKIKAKUMF)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblTORIOKI)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTenpo_Frikomi)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblColorSizeName)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblSiire_NDATE)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblHARAI_A)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.siire_site_a)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SyohnPR_SEQ_A)
        Me.Controls.Add(Me.SyohnPR_SEQ)
        Me.Controls.Add(Me.SYOHNPR_A)
        Me.Controls.Add(Me.SyohnPR)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.CntFP)
        Me.ForeColor = System.Drawing.Color.OrangeRed
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "mFrmOracleTableUP64"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "OracleTableUP64"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
