-- Schema of the program's database (Microsoft SQL Server), in its plainest working form: the tables and
-- columns that the program's visible SQL uses. Columns compared or filled only with numbers are INT,
-- columns filled with GETDATE() are DATETIME, key columns that the code reads back after an insert
-- are IDENTITY, and the rest are NVARCHAR. The SQL Server stand-in (stubs/SqlServer) creates a fresh
-- database from this file with --schema.

CREATE TABLE [A1_Request] (
    [Status] INT NULL,
    [OrderID] NVARCHAR(255) NULL,
    [RegDate] NVARCHAR(255) NULL,
    [CustName] NVARCHAR(255) NULL,
    [CustTel1] NVARCHAR(255) NULL,
    [CustTel2] NVARCHAR(255) NULL,
    [Destination] NVARCHAR(255) NULL,
    [Km] NVARCHAR(255) NULL,
    [Toll] NVARCHAR(255) NULL,
    [Payment] NVARCHAR(255) NULL,
    [CustCarNum] NVARCHAR(255) NULL,
    [MapX] NVARCHAR(255) NULL,
    [MapY] NVARCHAR(255) NULL,
    [Jangryang] NVARCHAR(255) NULL,
    [JangryangAmt] NVARCHAR(255) NULL,
    [Request] NVARCHAR(255) NULL,
    [AssignDestination] NVARCHAR(255) NULL,
    [HyunjangDestination] NVARCHAR(255) NULL,
    [StName] NVARCHAR(255) NULL,
    [RCode] NVARCHAR(255) NULL,
    [Pub_X] NVARCHAR(255) NULL,
    [Pub_Y] NVARCHAR(255) NULL,
    [HyunjangName] NVARCHAR(255) NULL,
    [HyunjangComment] NVARCHAR(255) NULL,
    [HyunjangPayment] NVARCHAR(255) NULL,
    [DriverID] NVARCHAR(255) NULL,
    [ActionType] NVARCHAR(255) NULL
)
GO

CREATE TABLE [AA09_S_Order_TBL] (
    [aa09_seq] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [AGENT_TR_MT] (
    [A_ARRIVE_EXPECT_TIME] NVARCHAR(255) NULL,
    [Agentcode] NVARCHAR(255) NULL,
    [A_REQUEST_TIME] NVARCHAR(255) NULL,
    [A_DISPATCHID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [ALARMES_TO_LOG] (
    [PACOTE] NVARCHAR(255) NULL,
    [TIMESTAMP] NVARCHAR(255) NULL,
    [LOGGED] NVARCHAR(255) NULL
)
GO

CREATE TABLE [bams_appall_flag] (
    [accept_time] NVARCHAR(255) NULL,
    [suv] INT NULL
)
GO

CREATE TABLE [BMSVersion] (
    [iValue] NVARCHAR(255) NULL,
    [iName] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Call_Slip] (
    [Bill_Price] NVARCHAR(255) NULL,
    [Call_State] NVARCHAR(255) NULL,
    [Call_Number] INT NULL
)
GO

-- A chat room's number: a new room's row leaves Room_Idx out and gets the next number, a message row of a
-- room gives its number.
CREATE SEQUENCE [CHTR010_Room_Idx] AS INT START WITH 1 INCREMENT BY 1
GO

CREATE TABLE [CHTR010_마스터] (
    [받는사람] NVARCHAR(255) NULL,
    [Room_Idx] INT NULL DEFAULT (NEXT VALUE FOR [CHTR010_Room_Idx]),
    [보낸이] NVARCHAR(255) NULL,
    [읽은시간] NVARCHAR(255) NULL,
    [보낸사람] NVARCHAR(255) NULL,
    [받는사람이름] NVARCHAR(255) NULL,
    [보낸시간] DATETIME NULL,
    [내용] NVARCHAR(255) NULL
)
GO

CREATE TABLE [CHTR011_MSG_Detail] (
    [받는사람] NVARCHAR(255) NULL,
    [보낸사람] NVARCHAR(255) NULL,
    [Room_Idx] INT NULL,
    [읽은시간] NVARCHAR(255) NULL,
    [보낸이] NVARCHAR(255) NULL,
    [받는사람이름] NVARCHAR(255) NULL,
    [보낸시간] DATETIME NULL,
    [내용] NVARCHAR(255) NULL,
    [메시지순번] INT IDENTITY(1,1) PRIMARY KEY,
    [블럭여부] NVARCHAR(255) NULL
)
GO

CREATE TABLE [CLOG_UT] (
    [Tabella] NVARCHAR(255) NULL,
    [Chiave] NVARCHAR(255) NULL,
    [Campo] NVARCHAR(255) NULL,
    [Valore] NVARCHAR(255) NULL
)
GO

CREATE TABLE [CMENU_MB] (
    [Id_Menu] NVARCHAR(255) NULL,
    [Interrogazione] INT NULL,
    [Scelta] INT NULL
)
GO

CREATE TABLE [CMENU_R_MB] (
    [Name_MB] NVARCHAR(255) NULL,
    [Produttore] NVARCHAR(255) NULL
)
GO

CREATE TABLE [CMENU_R_UT] (
    [ID_Ut] NVARCHAR(255) NULL,
    [ID_Ref] NVARCHAR(255) NULL,
    [Name_UT] NVARCHAR(255) NULL,
    [ID_Menu] INT NULL,
    [Nome_MenuTable] NVARCHAR(255) NULL,
    [ID_Dip] NVARCHAR(255) NULL,
    [ID_Pda] NVARCHAR(255) NULL
)
GO

CREATE TABLE [CTPOS설정] (
    [회사구분] NVARCHAR(255) NULL
)
GO

CREATE TABLE [customer] (
    [RCV_KEY] INT NULL,
    [RCV_GRCODE] NVARCHAR(255) NULL,
    [RCV_TEL] NVARCHAR(255) NULL,
    [RCV_PER] NVARCHAR(255) NULL
)
GO

CREATE TABLE [customer_PHONE] (
    [phone_Date] NVARCHAR(255) NULL,
    [phone_number_Index] NVARCHAR(255) NULL,
    [CUSTOMER_INDEX] NVARCHAR(255) NULL,
    [phone_number_virtual] NVARCHAR(255) NULL,
    [TO_NUMBER_SEQ] INT IDENTITY(1,1) PRIMARY KEY,
    [shop_code] NVARCHAR(255) NULL,
    [shop_name] NVARCHAR(255) NULL,
    [line_gubun] NVARCHAR(255) NULL
)
GO

CREATE TABLE [cycles] (
    [main_script_no] NVARCHAR(255) NULL,
    [record_no] NVARCHAR(255) NULL,
    [opening_user] NVARCHAR(255) NULL,
    [opening_date] NVARCHAR(255) NULL,
    [cycle_id] NVARCHAR(255) NULL
)
GO

CREATE TABLE [dm고객관리] (
    [dm_등록번호] NVARCHAR(255) NULL,
    [dm_폰번호] NVARCHAR(255) NULL
)
GO

CREATE TABLE [E배차_DB_AREA] (
    [area01_배달불가] NVARCHAR(255) NULL,
    [area01_cl09_seq] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [E접수기본] (
    [파렛트수] NVARCHAR(255) NULL,
    [처리기사금액] NVARCHAR(255) NULL,
    [수수료] NVARCHAR(255) NULL,
    [상점청구금액] NVARCHAR(255) NULL,
    [입금액] NVARCHAR(255) NULL,
    [접수증번호] NVARCHAR(255) NULL,
    [수거시간] NVARCHAR(255) NULL,
    [주문정보ID] NVARCHAR(255) NULL,
    [출발지역코드] NVARCHAR(255) NULL,
    [출발지역] NVARCHAR(255) NULL
)
GO

CREATE TABLE [E주문정보] (
    [주문정보ID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [E처리상황] (
    [접수증번호] NVARCHAR(255) NULL,
    [접수생성일자] NVARCHAR(255) NULL
)
GO

CREATE TABLE [FMT] (
    [FMT002] NVARCHAR(255) NULL,
    [FMT003] NVARCHAR(255) NULL,
    [FMT014] NVARCHAR(255) NULL,
    [FMT034] NVARCHAR(255) NULL,
    [FMT060] NVARCHAR(255) NULL,
    [FMT024] NVARCHAR(255) NULL,
    [FMT023] NVARCHAR(255) NULL,
    [FMT007] NVARCHAR(255) NULL,
    [FMT013] NVARCHAR(255) NULL,
    [FMT084] NVARCHAR(255) NULL,
    [FMT068] NVARCHAR(255) NULL,
    [FMT081] NVARCHAR(255) NULL,
    [FMT085] NVARCHAR(255) NULL,
    [FMT001] NVARCHAR(255) NULL,
    [FMT004] NVARCHAR(255) NULL,
    [FMT086] NVARCHAR(255) NULL
)
GO

CREATE TABLE [get_order_list] (
    [state_type] NVARCHAR(255) NULL,
    [casecancel_udate] INT NULL,
    [use_dist_charge] NVARCHAR(255) NULL,
    [ordernum] NVARCHAR(255) NULL,
    [memo] NVARCHAR(255) NULL,
    [user_dept_code] NVARCHAR(255) NULL
)
GO

CREATE TABLE [GM_ORDER] (
    [ordernum] NVARCHAR(255) NULL,
    [orderstatus] NVARCHAR(255) NULL,
    [deststatus] NVARCHAR(255) NULL,
    [comp_reg_number] NVARCHAR(255) NULL,
    [comp_name] NVARCHAR(255) NULL,
    [comp_ceo_name] NVARCHAR(255) NULL,
    [comp_address1] NVARCHAR(255) NULL,
    [comp_address2] NVARCHAR(255) NULL,
    [comp_phone] NVARCHAR(255) NULL,
    [user_id] NVARCHAR(255) NULL,
    [arrival_hope_time] NVARCHAR(255) NULL,
    [payment_method] NVARCHAR(255) NULL,
    [dest_id] NVARCHAR(255) NULL,
    [dest_name] NVARCHAR(255) NULL,
    [dest_phone] NVARCHAR(255) NULL,
    [dest_address1] NVARCHAR(255) NULL,
    [dest_address2] NVARCHAR(255) NULL,
    [charge_type] NVARCHAR(255) NULL,
    [discount_rate] NVARCHAR(255) NULL,
    [base_dist_charge] NVARCHAR(255) NULL,
    [basic_price_type] NVARCHAR(255) NULL,
    [total_price] NVARCHAR(255) NULL,
    [dest_seq] INT IDENTITY(1,1) PRIMARY KEY,
    [item_code] NVARCHAR(255) NULL,
    [ipckndelv_ordernum] INT NULL
)
GO

CREATE TABLE [GM_ORDER_DEST_HISTORY] (
    [ordernum] NVARCHAR(255) NULL,
    [ipckndelv_ordernum] INT NULL
)
GO

CREATE TABLE [GM_ORDER_DISCOUNT] (
    [state_type] NVARCHAR(255) NULL,
    [regdate] NVARCHAR(255) NULL,
    [user_dept_code] NVARCHAR(255) NULL,
    [group_order_num] NVARCHAR(255) NULL,
    [comp_name] NVARCHAR(255) NULL,
    [comp_dept_code] NVARCHAR(255) NULL,
    [user_name] NVARCHAR(255) NULL,
    [user_phone] NVARCHAR(255) NULL,
    [discount_rate] INT NULL,
    [user_hphone] NVARCHAR(255) NULL
)
GO

CREATE TABLE [guest_temp] (
    [millisecond] NVARCHAR(255) NULL,
    [g2] NVARCHAR(255) NULL,
    [g3] NVARCHAR(255) NULL,
    [g4] NVARCHAR(255) NULL,
    [g5] NVARCHAR(255) NULL,
    [g8] NVARCHAR(255) NULL,
    [g9] NVARCHAR(255) NULL,
    [g10] NVARCHAR(255) NULL,
    [g11] NVARCHAR(255) NULL,
    [g12] NVARCHAR(255) NULL,
    [g13] NVARCHAR(255) NULL,
    [g14] NVARCHAR(255) NULL,
    [g15] NVARCHAR(255) NULL,
    [g16] NVARCHAR(255) NULL,
    [g17] NVARCHAR(255) NULL,
    [g18] NVARCHAR(255) NULL,
    [g19] NVARCHAR(255) NULL,
    [g20] NVARCHAR(255) NULL,
    [g21] NVARCHAR(255) NULL,
    [g22] NVARCHAR(255) NULL,
    [g23] NVARCHAR(255) NULL,
    [g24] NVARCHAR(255) NULL,
    [g25] NVARCHAR(255) NULL,
    [g26] NVARCHAR(255) NULL,
    [g70] NVARCHAR(255) NULL,
    [g71] NVARCHAR(255) NULL,
    [remark] NVARCHAR(255) NULL,
    [g90] NVARCHAR(255) NULL,
    [idx] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [HDR_PUAL] (
    [IngDescripcion] NVARCHAR(255) NULL,
    [VENCE] NVARCHAR(255) NULL,
    [NumSerieId] NVARCHAR(255) NULL,
    [MAQUINA] NVARCHAR(255) NULL,
    [Tabla14] NVARCHAR(255) NULL,
    [KilosNeto] NVARCHAR(255) NULL,
    [Poke] NVARCHAR(255) NULL,
    [LoteIdExt] NVARCHAR(255) NULL,
    [LoteCntPorBulto] NVARCHAR(255) NULL,
    [qyBultosPed] NVARCHAR(255) NULL,
    [EquipoId] NVARCHAR(255) NULL,
    [Calificacion] NVARCHAR(255) NULL,
    [BprId] NVARCHAR(255) NULL,
    [PlantaId] NVARCHAR(255) NULL,
    [FechaLaminado] NVARCHAR(255) NULL,
    [PelAno] NVARCHAR(255) NULL,
    [PelMes] NVARCHAR(255) NULL,
    [ImportacionId] NVARCHAR(255) NULL,
    [TIPO_ING] NVARCHAR(255) NULL,
    [KilosPedido] NVARCHAR(255) NULL,
    [BULTOS] NVARCHAR(255) NULL,
    [ING_ID] NVARCHAR(255) NULL,
    [VAR_ID] NVARCHAR(255) NULL,
    [FCH_INGR] NVARCHAR(255) NULL,
    [RECPID] NVARCHAR(255) NULL,
    [NUMID] NVARCHAR(255) NULL,
    [LINEA] NVARCHAR(255) NULL
)
GO

CREATE TABLE [HOJ_DIST_C] (
    [QyBultosIng] NVARCHAR(255) NULL,
    [IngId] NVARCHAR(255) NULL,
    [VarId] NVARCHAR(255) NULL,
    [FchPrd] NVARCHAR(255) NULL,
    [AlmacenId] NVARCHAR(255) NULL
)
GO

CREATE TABLE [i_versions] (
    [harness_id] NVARCHAR(255) NULL,
    [node] NVARCHAR(255) NULL,
    [version] NVARCHAR(255) NULL,
    [sn] NVARCHAR(255) NULL,
    [dt] NVARCHAR(255) NULL
)
GO

CREATE TABLE [jt_store] (
    [jt_storegugan] NVARCHAR(255) NULL
)
GO

CREATE TABLE [JunDan_kt_call] (
    [bae_min_call_no] NVARCHAR(255) NULL,
    [suv] INT NULL
)
GO

CREATE TABLE [K_OPEN_DISPLAY_OUT] (
    [DelChk] NVARCHAR(255) NULL,
    [cmp01_uid] NVARCHAR(255) NULL
)
GO

CREATE TABLE [kt_call] (
    [bae_min_call_no] NVARCHAR(255) NULL,
    [suv] INT NULL,
    [callreg_time] NVARCHAR(255) NULL
)
GO

CREATE TABLE [laundry] (
    [삭제구분일시] NVARCHAR(255) NULL,
    [삭제여부] NVARCHAR(255) NULL,
    [fidx] NVARCHAR(255) NULL
)
GO

CREATE TABLE [laundry_history] (
    [FIDX] NVARCHAR(255) NULL,
    [FID] NVARCHAR(255) NULL,
    [FNAME] NVARCHAR(255) NULL,
    [대표자] NVARCHAR(255) NULL,
    [대표자2] NVARCHAR(255) NULL,
    [사업자번호] NVARCHAR(255) NULL,
    [전화] NVARCHAR(255) NULL,
    [핸드폰] NVARCHAR(255) NULL,
    [일반전자세금계산서Email] NVARCHAR(255) NULL,
    [입금은행] NVARCHAR(255) NULL,
    [입금은행계좌] NVARCHAR(255) NULL,
    [예금주] NVARCHAR(255) NULL,
    [FileName] NVARCHAR(255) NULL,
    [발행순번] NVARCHAR(255) NULL,
    [특정일] NVARCHAR(255) NULL,
    [고정세금계산서시작일] NVARCHAR(255) NULL,
    [발행구분] NVARCHAR(255) NULL,
    [출금주기] NVARCHAR(255) NULL,
    [수수료] NVARCHAR(255) NULL,
    [수수료율] NVARCHAR(255) NULL,
    [수수료2] NVARCHAR(255) NULL,
    [날짜] NVARCHAR(255) NULL,
    [UIDX] NVARCHAR(255) NULL,
    [수정일시] NVARCHAR(255) NULL,
    [수정자] NVARCHAR(255) NULL,
    [이력구분] NVARCHAR(255) NULL
)
GO

CREATE TABLE [leesCheckServer] (
    [idx] INT IDENTITY(1,1) PRIMARY KEY,
    [구분] NVARCHAR(255) NULL,
    [구분아이디] NVARCHAR(255) NULL,
    [회사구분] NVARCHAR(255) NULL,
    [각사명] NVARCHAR(255) NULL,
    [아이디] NVARCHAR(255) NULL,
    [등록일시] DATETIME NULL
)
GO

CREATE TABLE [LGT_IN_MONEY_0000] (
    [out_tr_date] NVARCHAR(255) NULL,
    [T1] NVARCHAR(255) NULL,
    [IO_Flag] NVARCHAR(255) NULL,
    [ym] NVARCHAR(255) NULL,
    [sbc] NVARCHAR(255) NULL,
    [Time] NVARCHAR(255) NULL,
    [HDATE] NVARCHAR(255) NULL,
    [tr_Date] NVARCHAR(255) NULL,
    [Save_Money] INT NULL,
    [Out_Money] NVARCHAR(255) NULL,
    [sbc_Name] NVARCHAR(255) NULL,
    [pharm] NVARCHAR(255) NULL,
    [jego] NVARCHAR(255) NULL,
    [in_tr_date] NVARCHAR(255) NULL,
    [Date] NVARCHAR(255) NULL,
    [In_Flag] NVARCHAR(255) NULL
)
GO

CREATE TABLE [LGT_OUT_MONEY_0000] (
    [out_Money] INT NULL,
    [sbc] NVARCHAR(255) NULL,
    [use_div] NVARCHAR(255) NULL,
    [a_pay_send] NVARCHAR(255) NULL,
    [out_Tr_date] NVARCHAR(255) NULL,
    [sbc_Name] NVARCHAR(255) NULL,
    [pharm] NVARCHAR(255) NULL
)
GO

CREATE TABLE [LOCAL_COUPANG] (
    [QUERY_GB] INT NULL,
    [SHOP_CODE] NVARCHAR(255) NULL,
    [SHOP_NAME] NVARCHAR(255) NULL,
    [MANAGER] NVARCHAR(255) NULL,
    [FRC_SHOP_CODE] NVARCHAR(255) NULL
)
GO

CREATE TABLE [LOCAL_NOTICE] (
    [SEND_TIME] NVARCHAR(255) NULL,
    [TEL_NO] NVARCHAR(255) NULL,
    [COMPANY] NVARCHAR(255) NULL,
    [SHOP_CODE] NVARCHAR(255) NULL,
    [SEND_MEMO] NVARCHAR(255) NULL,
    [RECV_CNT] NVARCHAR(255) NULL,
    [OK_CNT] INT NULL,
    [RIDERS] NVARCHAR(255) NULL,
    [NOTICE_NO] INT IDENTITY(1,1) PRIMARY KEY,
    [OK_TIME] NVARCHAR(255) NULL
)
GO

CREATE TABLE [LOCAL_RIDER] (
    [RIDER_CODE] NVARCHAR(255) NULL,
    [RIDER_NAME] NVARCHAR(255) NULL,
    [HP] NVARCHAR(255) NULL,
    [MANAGER] NVARCHAR(255) NULL
)
GO

CREATE TABLE [member] (
    [com_nick] NVARCHAR(255) NULL,
    [회사번호] NVARCHAR(255) NULL,
    [복사번호] NVARCHAR(255) NULL,
    [동리스트] NVARCHAR(255) NULL,
    [추가동리스트] NVARCHAR(255) NULL,
    [상태] NVARCHAR(255) NULL
)
GO

CREATE TABLE [MtHojDist] (
    [VENCE] NVARCHAR(255) NULL,
    [OPMAQUILA] NVARCHAR(255) NULL,
    [CNTDSC] NVARCHAR(255) NULL,
    [Tabla28] NVARCHAR(255) NULL,
    [ImportacionId] NVARCHAR(255) NULL,
    [KilosPedido] NVARCHAR(255) NULL
)
GO

CREATE TABLE [NC_DETAIL] (
    [VarID] NVARCHAR(255) NULL,
    [EVENTID] NVARCHAR(255) NULL,
    [H_I] NVARCHAR(255) NULL,
    [HASTA] NVARCHAR(255) NULL
)
GO

CREATE TABLE [notice] (
    [u_no] INT IDENTITY(1,1) PRIMARY KEY,
    [u_id] NVARCHAR(255) NULL,
    [u_date1] NVARCHAR(255) NULL,
    [u_code] NVARCHAR(255) NULL,
    [u_message] NVARCHAR(255) NULL,
    [b_yn] INT NULL,
    [view_gubun] NVARCHAR(255) NULL,
    [U_NO8] NVARCHAR(255) NULL,
    [U_ID8] NVARCHAR(255) NULL,
    [U_DATE18] NVARCHAR(255) NULL,
    [U_CODE8] NVARCHAR(255) NULL,
    [U_MESSAGE8] NVARCHAR(255) NULL,
    [B_YN8] NVARCHAR(255) NULL
)
GO

CREATE TABLE [notice_user] (
    [U_NO8] INT NULL,
    [U_ID8] NVARCHAR(255) NULL,
    [U_DATE18] NVARCHAR(255) NULL,
    [U_CODE8] NVARCHAR(255) NULL,
    [U_MESSAGE8] NVARCHAR(255) NULL,
    [B_YN8] NVARCHAR(255) NULL
)
GO

CREATE TABLE [O2O_Mobil_Call_Config] (
    [계좌번호] NVARCHAR(255) NULL,
    [금액] NVARCHAR(255) NULL,
    [은행] NVARCHAR(255) NULL,
    [계좌사용] NVARCHAR(255) NULL,
    [DBversion] NVARCHAR(255) NULL,
    [업체명] NVARCHAR(255) NULL,
    [OoReYOd] NVARCHAR(255) NULL,
    [Km1] INT NULL,
    [KmHH] NVARCHAR(255) NULL,
    [KmWW] NVARCHAR(255) NULL,
    [Km_TO_HH] NVARCHAR(255) NULL,
    [Km_To_WW] NVARCHAR(255) NULL,
    [Km_AN2] INT NULL,
    [HHAN2] NVARCHAR(255) NULL
)
GO

CREATE TABLE [O_SangHosData] (
    [KT인터넷전화_배달내역] INT NULL,
    [SangHo_Code] NVARCHAR(255) NULL,
    [Dang] NVARCHAR(255) NULL
)
GO

CREATE TABLE [O_SangHosData_배달구역내용] (
    [SangHo_Code] NVARCHAR(255) NULL,
    [Dang] NVARCHAR(255) NULL,
    [indexnum] NVARCHAR(255) NULL,
    [구역순번] NVARCHAR(255) NULL,
    [동이름] NVARCHAR(255) NULL,
    [금액] INT NULL
)
GO

CREATE TABLE [OD_전화주문서] (
    [번호] INT IDENTITY(1,1) PRIMARY KEY,
    [처리상태명령] NVARCHAR(255) NULL,
    [발신전화번호] NVARCHAR(255) NULL,
    [수식어] NVARCHAR(255) NULL,
    [수식어_순서] NVARCHAR(255) NULL,
    [공통사항] NVARCHAR(255) NULL,
    [공통사항_순서] NVARCHAR(255) NULL,
    [주문매장번호] NVARCHAR(255) NULL,
    [주문지점명] NVARCHAR(255) NULL,
    [주문자전화번호] NVARCHAR(255) NULL,
    [주문자위치상세] NVARCHAR(255) NULL,
    [공지내용] NVARCHAR(255) NULL,
    [접수일자] NVARCHAR(255) NULL,
    [접수시간] NVARCHAR(255) NULL,
    [배달일자] NVARCHAR(255) NULL,
    [배달시간] NVARCHAR(255) NULL,
    [배달요청시간지정] INT NULL,
    [배달가능시간] NVARCHAR(255) NULL,
    [배달가능시간지정] NVARCHAR(255) NULL,
    [배달위치] NVARCHAR(255) NULL,
    [지도X_위치] NVARCHAR(255) NULL,
    [지도Y_위치] NVARCHAR(255) NULL,
    [접수담당자] NVARCHAR(255) NULL,
    [접수담당자_로그인시간] NVARCHAR(255) NULL,
    [거리요금] NVARCHAR(255) NULL,
    [계산금액] NVARCHAR(255) NULL,
    [전달달사항] NVARCHAR(255) NULL
)
GO

CREATE TABLE [ORDERCHANGE01] (
    [주문전표번호] NVARCHAR(255) NULL,
    [주문내역] NVARCHAR(255) NULL,
    [상점주문번호] NVARCHAR(255) NULL,
    [업체번호] NVARCHAR(255) NULL,
    [전화번호] NVARCHAR(255) NULL,
    [주문내역변경한시간] NVARCHAR(255) NULL,
    [주문전표생성완료자직원아이디] NVARCHAR(255) NULL,
    [주문전표생성완료자아이피] NVARCHAR(255) NULL
)
GO

CREATE TABLE [PayRing가맹점관리] (
    [가맹점ID] NVARCHAR(255) NULL,
    [가맹점Pass] NVARCHAR(255) NULL,
    [단말기DID] NVARCHAR(255) NULL,
    [가맹점정보] NVARCHAR(255) NULL,
    [등록일시] NVARCHAR(255) NULL,
    [가맹점상태] NVARCHAR(255) NULL,
    [가맹점상태팩스] NVARCHAR(255) NULL,
    [idx] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [POS_FormatInfo] (
    [PK_PosProcessName] NVARCHAR(255) NULL,
    [FK_PosNickName] NVARCHAR(255) NULL
)
GO

CREATE TABLE [POS_GRAC_E] (
    [VarID] NVARCHAR(255) NULL,
    [EVENTID] NVARCHAR(255) NULL,
    [DESDE] NVARCHAR(255) NULL
)
GO

CREATE TABLE [POS주문내역] (
    [접수일자] NVARCHAR(255) NULL,
    [접수일시] NVARCHAR(255) NULL,
    [매장코드] NVARCHAR(255) NULL,
    [가맹번호] NVARCHAR(255) NULL,
    [전체금액] INT NULL,
    [신용카드금액] INT NULL,
    [현금영수증금액] INT NULL,
    [쿠폰금액] INT NULL
)
GO

CREATE TABLE [POS주문내역_이력] (
    [접수일자] NVARCHAR(255) NULL,
    [접수일시] NVARCHAR(255) NULL,
    [매장코드] NVARCHAR(255) NULL,
    [가맹번호] NVARCHAR(255) NULL,
    [전체금액] INT NULL,
    [신용카드금액] INT NULL,
    [현금영수증금액] INT NULL,
    [쿠폰금액] INT NULL
)
GO

CREATE TABLE [push_mt_log] (
    [PUSH_USED_YN] NVARCHAR(255) NULL,
    [AGENT_CODE] NVARCHAR(255) NULL,
    [DEVICE_ID] NVARCHAR(255) NULL,
    [MESSAGE] NVARCHAR(255) NULL,
    [REGDATE] NVARCHAR(255) NULL
)
GO

CREATE TABLE [ReceiveBackup] (
    [Status] NVARCHAR(255) NULL,
    [ProcDate] DATETIME NULL,
    [recseq] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [ReceiveInfo] (
    [interCity] NVARCHAR(255) NULL,
    [recSeq] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [RecevieBackup] (
    [sudanGong] NVARCHAR(255) NULL,
    [cityno] NVARCHAR(255) NULL,
    [codeno] NVARCHAR(255) NULL,
    [recseq] INT IDENTITY(1,1) PRIMARY KEY,
    [DispatchState] INT NULL,
    [SudanCom] NVARCHAR(255) NULL,
    [sudanno] NVARCHAR(255) NULL,
    [CarKind] NVARCHAR(255) NULL,
    [CarTon] NVARCHAR(255) NULL,
    [eHeight] INT NULL,
    [sWeight] NVARCHAR(255) NULL,
    [DispatchTime] NVARCHAR(255) NULL,
    [status] NVARCHAR(255) NULL,
    [ProcDate] DATETIME NULL
)
GO

CREATE TABLE [RecevieTel] (
    [status] NVARCHAR(255) NULL,
    [idx] INT IDENTITY(1,1) PRIMARY KEY,
    [recseq] NVARCHAR(255) NULL
)
GO

CREATE TABLE [reg_change_log] (
    [client_id] NVARCHAR(255) NULL,
    [operation_type] NVARCHAR(255) NULL,
    [user_id] NVARCHAR(255) NULL,
    [main_script_no] NVARCHAR(255) NULL,
    [remark] NVARCHAR(255) NULL,
    [change_date] NVARCHAR(255) NULL,
    [field] NVARCHAR(255) NULL,
    [old_value] NVARCHAR(255) NULL,
    [new_value] NVARCHAR(255) NULL,
    [operation_source] NVARCHAR(255) NULL
)
GO

CREATE TABLE [reg_main_script_change_log_today] (
    [record_id] INT NULL
)
GO

CREATE TABLE [reg_main_script_data] (
    [main_script_no] INT NULL
)
GO

CREATE TABLE [reg_main_script_data_rogzites] (
    [record_id] NVARCHAR(255) NULL,
    [client_id] NVARCHAR(255) NULL,
    [main_script_title] NVARCHAR(255) NULL,
    [registration_date] NVARCHAR(255) NULL,
    [created_user_id] NVARCHAR(255) NULL,
    [insert_rec_date] NVARCHAR(255) NULL,
    [modif_rec_date] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Rider_px_call] (
    [bms_ride_call_idx] NVARCHAR(255) NULL,
    [suv] INT NULL
)
GO

CREATE TABLE [SC] (
    [STORE_ID] NVARCHAR(255) NULL,
    [RecordType] NVARCHAR(255) NULL,
    [Amount] NVARCHAR(255) NULL,
    [RecordDate] NVARCHAR(255) NULL,
    [State] NVARCHAR(255) NULL
)
GO

CREATE TABLE [SMS_TR] (
    [msg_to] NVARCHAR(255) NULL,
    [msg_from] NVARCHAR(255) NULL,
    [msg_subject] NVARCHAR(255) NULL,
    [msg_context] NVARCHAR(255) NULL,
    [msg_state] NVARCHAR(255) NULL,
    [user_info] NVARCHAR(255) NULL,
    [service_flag] NVARCHAR(255) NULL
)
GO

CREATE TABLE [SQL_배달구역_할증테이블_20220323] (
    [동이름] NVARCHAR(255) NULL,
    [SangHo_Code] NVARCHAR(255) NULL,
    [Dang] NVARCHAR(255) NULL,
    [indexnum] NVARCHAR(255) NULL
)
GO

CREATE TABLE [ssm_상점별_기간정산_2010] (
    [scp_한계시간] INT NULL,
    [scp_순번] NVARCHAR(255) NULL,
    [scp_일자] NVARCHAR(255) NULL,
    [scp_유형] NVARCHAR(255) NULL,
    [scp_입지] NVARCHAR(255) NULL,
    [scp_s_id] NVARCHAR(255) NULL,
    [scp_sale_id] NVARCHAR(255) NULL,
    [scp_방문자] NVARCHAR(255) NULL,
    [scp_적립금] NVARCHAR(255) NULL,
    [scp_사용금액] NVARCHAR(255) NULL,
    [scp_total] NVARCHAR(255) NULL,
    [scp_withdraw] NVARCHAR(255) NULL,
    [scp_jumsu] NVARCHAR(255) NULL,
    [scp_service] NVARCHAR(255) NULL,
    [scp_cpboso] NVARCHAR(255) NULL,
    [scp_expense] NVARCHAR(255) NULL,
    [scp_settlemethod] NVARCHAR(255) NULL,
    [scp_sq_sosok] NVARCHAR(255) NULL,
    [scp_sq_code] NVARCHAR(255) NULL,
    [scp_cpid] NVARCHAR(255) NULL,
    [scp_method] NVARCHAR(255) NULL,
    [scp_card] NVARCHAR(255) NULL,
    [scp_cash] NVARCHAR(255) NULL,
    [scp_cash1] NVARCHAR(255) NULL,
    [scp_cash2] NVARCHAR(255) NULL,
    [scp_cash3] NVARCHAR(255) NULL,
    [scp_cash4] NVARCHAR(255) NULL,
    [scp_cash5] NVARCHAR(255) NULL,
    [scp_cash6] NVARCHAR(255) NULL,
    [scp_kirok] NVARCHAR(255) NULL,
    [scp_s_n_name] NVARCHAR(255) NULL,
    [scp_sq_s_id] NVARCHAR(255) NULL,
    [scp_namee] NVARCHAR(255) NULL,
    [scp_sq_name] NVARCHAR(255) NULL,
    [scp_sale_name] NVARCHAR(255) NULL,
    [scp_mw_name_3] NVARCHAR(255) NULL,
    [scp_mc_name] NVARCHAR(255) NULL,
    [scp_group] NVARCHAR(255) NULL,
    [Scp_yoil] NVARCHAR(255) NULL
)
GO

CREATE TABLE [ssm_제품주문지_주소] (
    [s_n_name] NVARCHAR(255) NULL,
    [ss_dong] NVARCHAR(255) NULL,
    [ss_si] NVARCHAR(255) NULL,
    [ss_gu] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Store] (
    [P_State] NVARCHAR(255) NULL,
    [JijumNo] NVARCHAR(255) NULL,
    [Time_area] NVARCHAR(255) NULL,
    [Time_ampm] NVARCHAR(255) NULL,
    [Time_Store] NVARCHAR(255) NULL,
    [JijumNo2] NVARCHAR(255) NULL,
    [circle3_Gubun] NVARCHAR(255) NULL,
    [circle3_value] NVARCHAR(255) NULL,
    [PhoneLinkYN] NVARCHAR(255) NULL,
    [Store_no] NVARCHAR(255) NULL,
    [Store_Code] NVARCHAR(255) NULL
)
GO

CREATE TABLE [sub_script_change_log] (
    [main_script_no] NVARCHAR(255) NULL,
    [sub_script_no] NVARCHAR(255) NULL,
    [change_date] NVARCHAR(255) NULL,
    [change_user_id] NVARCHAR(255) NULL,
    [remark] NVARCHAR(255) NULL,
    [field] NVARCHAR(255) NULL,
    [old_value] NVARCHAR(255) NULL,
    [new_value] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_Admin_B2BCompany] (
    [대리점명] NVARCHAR(255) NULL,
    [소속대리점ID] NVARCHAR(255) NULL,
    [대리점종류] INT NULL,
    [상점명] NVARCHAR(255) NULL,
    [상점ID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [t_Agency_kocesApi] (
    [mid] NVARCHAR(255) NULL,
    [cardname] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_CALLS] (
    [PAYMENT] NVARCHAR(255) NULL,
    [PAYMENT2] NVARCHAR(255) NULL,
    [주문매장] NVARCHAR(255) NULL,
    [주문메뉴] NVARCHAR(255) NULL,
    [할증금액] INT NULL,
    [할증사유] NVARCHAR(255) NULL,
    [인수자명] NVARCHAR(255) NULL,
    [회사명] NVARCHAR(255) NULL,
    [실주행정산] INT NULL,
    [경유지출발지] NVARCHAR(255) NULL,
    [경유지도착지] NVARCHAR(255) NULL,
    [콜ID] INT NULL
)
GO

CREATE TABLE [t_history_table] (
    [기존상태] NVARCHAR(255) NULL,
    [추가내용] NVARCHAR(255) NULL,
    [전화번호] NVARCHAR(255) NULL,
    [추가날짜] DATETIME NULL,
    [추가내용_2] NVARCHAR(255) NULL,
    [관리번호] INT NULL
)
GO

CREATE TABLE [t_message_list] (
    [전송시간] NVARCHAR(255) NULL,
    [구분] NVARCHAR(255) NULL,
    [대상] NVARCHAR(255) NULL,
    [기존메세지] NVARCHAR(255) NULL,
    [가산점] NVARCHAR(255) NULL,
    [도착시간] NVARCHAR(255) NULL,
    [전송상태] NVARCHAR(255) NULL,
    [비고] NVARCHAR(255) NULL,
    [결과] NVARCHAR(255) NULL,
    [작성자] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_PMS_EventScript] (
    [공지출력시작일자] NVARCHAR(255) NULL,
    [컨텐츠] NVARCHAR(255) NULL,
    [전송일자] NVARCHAR(255) NULL,
    [계약시작일자] NVARCHAR(255) NULL,
    [계약종료일자] NVARCHAR(255) NULL,
    [상점ID] NVARCHAR(255) NULL,
    [전송컴터ID] NVARCHAR(255) NULL,
    [소속대리점ID] NVARCHAR(255) NULL,
    [상점명] NVARCHAR(255) NULL,
    [수정자ID] NVARCHAR(255) NULL,
    [EventSN] INT NULL,
    [공지출력종료일자] NVARCHAR(255) NULL
)
GO

CREATE TABLE [t_point_pggroup] (
    [pid] NVARCHAR(255) NULL,
    [pid4] NVARCHAR(255) NULL,
    [pid2] NVARCHAR(255) NULL,
    [pid3] NVARCHAR(255) NULL,
    [etc10] NVARCHAR(255) NULL,
    [detail_info] NVARCHAR(255) NULL,
    [description] NVARCHAR(255) NULL,
    [etc99] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_STORE] (
    [S_STORE_USED_DATETIME] NVARCHAR(255) NULL,
    [S_STORE_USED_ID] NVARCHAR(255) NULL,
    [S_MANAGER_HP1] NVARCHAR(255) NULL,
    [S_STORE_CEOTEL] NVARCHAR(255) NULL,
    [S_FC_DISPATCH_USED_YN] NVARCHAR(255) NULL,
    [AUTO] NVARCHAR(255) NULL
)
GO

CREATE TABLE [t_ViewDaily] (
    [c_부가세포함] INT NULL,
    [c_지사ID] NVARCHAR(255) NULL,
    [c_고객ID] NVARCHAR(255) NULL,
    [c_타입] NVARCHAR(255) NULL,
    [c_취소] NVARCHAR(255) NULL,
    [c_발표년월일] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_고객주문내역] (
    [일자] NVARCHAR(255) NULL,
    [번호] INT IDENTITY(1,1) PRIMARY KEY,
    [주문내용] NVARCHAR(255) NULL,
    [배달지] NVARCHAR(255) NULL,
    [결제내용] NVARCHAR(255) NULL,
    [마트상품고객매칭번호] NVARCHAR(255) NULL,
    [전화번호] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_동배정_도로명] (
    [주소코드] NVARCHAR(255) NULL,
    [동주소] NVARCHAR(255) NULL,
    [도로명주소] NVARCHAR(255) NULL,
    [상세주소] NVARCHAR(255) NULL,
    [공사코드] NVARCHAR(255) NULL,
    [상점코드] NVARCHAR(255) NULL,
    [등록동이름] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_마트상품고객매칭] (
    [전화일자] NVARCHAR(255) NULL,
    [전화상태] NVARCHAR(255) NULL,
    [접수내용] NVARCHAR(255) NULL,
    [마트예약비고] NVARCHAR(255) NULL,
    [배달지] NVARCHAR(255) NULL,
    [번호] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [T_상점] (
    [상점코드] NVARCHAR(255) NULL,
    [DispID] INT NULL,
    [시스템접수일시] NVARCHAR(255) NULL,
    [공사코드] NVARCHAR(255) NULL,
    [상점명] NVARCHAR(255) NULL,
    [이름] NVARCHAR(255) NULL,
    [접수번호] NVARCHAR(255) NULL,
    [도로명주소] NVARCHAR(255) NULL,
    [주소코드] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_일별매출실적] (
    [운행일자] NVARCHAR(255) NULL,
    [건수] NVARCHAR(255) NULL,
    [배달량] NVARCHAR(255) NULL,
    [churn] NVARCHAR(255) NULL,
    [평균단가] NVARCHAR(255) NULL,
    [totalQty] NVARCHAR(255) NULL,
    [ShipQty] NVARCHAR(255) NULL,
    [거점코드] NVARCHAR(255) NULL,
    [상점코드] NVARCHAR(255) NULL,
    [배달구분] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_일별통계내역] (
    [기준년월] NVARCHAR(255) NULL,
    [목적지구churn] NVARCHAR(255) NULL,
    [신규churn] NVARCHAR(255) NULL,
    [totalQty] NVARCHAR(255) NULL,
    [ShipQty] NVARCHAR(255) NULL,
    [상점코드] NVARCHAR(255) NULL,
    [old_상점코드] NVARCHAR(255) NULL,
    [거점코드] NVARCHAR(255) NULL,
    [순번] NVARCHAR(255) NULL
)
GO

CREATE TABLE [T_접수_File] (
    [공사코드] NVARCHAR(255) NULL,
    [상점코드] NVARCHAR(255) NULL,
    [배달전화] NVARCHAR(255) NULL,
    [접수일] NVARCHAR(255) NULL
)
GO

CREATE TABLE [t_회사정보] (
    [c_지사ID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Tabla17] (
    [Descripcion] NVARCHAR(255) NULL,
    [Tabla17] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tabla28] (
    [Tabla28] NVARCHAR(255) NULL,
    [CNTDSC] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Tabla66] (
    [Descripcion] NVARCHAR(255) NULL,
    [Tabla66] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Tabla67] (
    [Descripcion] NVARCHAR(255) NULL,
    [Tabla67] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Table_com_vcs_index] (
    [int_status] NVARCHAR(255) NULL,
    [sms_send_time] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Table_Juwonjanggui_sub] (
    [main_key] NVARCHAR(255) NULL,
    [strWorkJeonpyo_num] NVARCHAR(255) NULL
)
GO

CREATE TABLE [Table_main] (
    [P_Data] NVARCHAR(255) NULL,
    [p_subumu] NVARCHAR(255) NULL,
    [p_main] NVARCHAR(255) NULL,
    [p_name] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TALMETRA_CID_INFO] (
    [LINE_NUM] NVARCHAR(255) NULL,
    [ACT_TIME] NVARCHAR(255) NULL,
    [CALL_NUM] NVARCHAR(255) NULL,
    [JSG_PNAME] NVARCHAR(255) NULL,
    [JSG_LOGIN_FR_ID] NVARCHAR(255) NULL,
    [JSG_LOGIN_FR_NAME] NVARCHAR(255) NULL,
    [JSG_LOGIN_FR_PNAME] NVARCHAR(255) NULL,
    [JSG_LOGIN_SERVICE] NVARCHAR(255) NULL,
    [JSG_LOGIN_FR_SERVICEZONE] NVARCHAR(255) NULL,
    [FR_ID] NVARCHAR(255) NULL,
    [CID] NVARCHAR(255) NULL,
    [DIDA] NVARCHAR(255) NULL,
    [ACT_SEQ] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [TALMETRA_OtherCompanyStoreList_fn_vs3] (
    [상점사용상태] NVARCHAR(255) NULL,
    [상점아이디] NVARCHAR(255) NULL,
    [지사] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_CENTER] (
    [FULLADDRESS] NVARCHAR(255) NULL,
    [A_번호] NVARCHAR(255) NULL,
    [센타코드] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tb_command_list] (
    [intCommandKey] NVARCHAR(255) NULL,
    [MappingKey] NVARCHAR(255) NULL,
    [val2] NVARCHAR(255) NULL,
    [val1] NVARCHAR(255) NULL,
    [req_date_time] DATETIME NULL
)
GO

CREATE TABLE [tb_command_list] (
    [MappingKey] NVARCHAR(255) NULL,
    [Val2] INT NULL,
    [val1] NVARCHAR(255) NULL,
    [req_date_time] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tb_control_condition] (
    [vs_Direct] NVARCHAR(255) NULL,
    [vs_serialPort] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_HISTORY_E] (
    [주문번호] INT NULL
)
GO

CREATE TABLE [TB_MESSAGE] (
    [AREA] NVARCHAR(255) NULL,
    [SJNAME] NVARCHAR(255) NULL,
    [SJTEL] NVARCHAR(255) NULL,
    [MTEXT] NVARCHAR(255) NULL,
    [SREC] INT NULL,
    [ARTIV] INT NULL,
    [STATE] INT NULL,
    [SENDER] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_PAY_STORE3] (
    [STORE_ID] NVARCHAR(255) NULL,
    [tid] NVARCHAR(255) NULL,
    [tid2] NVARCHAR(255) NULL,
    [PAY_STORE3] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_고객DATA] (
    [IDX] INT IDENTITY(1,1) PRIMARY KEY,
    [A_번호] NVARCHAR(255) NULL,
    [A_성명] NVARCHAR(255) NULL,
    [A_동로명] NVARCHAR(255) NULL,
    [A_지번] NVARCHAR(255) NULL,
    [A_건물] NVARCHAR(255) NULL,
    [A_건물명] NVARCHAR(255) NULL,
    [A_위도X] NVARCHAR(255) NULL,
    [A_경도y] NVARCHAR(255) NULL,
    [A_전화] NVARCHAR(255) NULL,
    [A_지역명] NVARCHAR(255) NULL,
    [A_건물번호] NVARCHAR(255) NULL,
    [A_건물정보] NVARCHAR(255) NULL,
    [A_건물정보명] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_요금제_지역요금제] (
    [지역설정금액] NVARCHAR(255) NULL,
    [국세청사업자등록번호] NVARCHAR(255) NULL,
    [홈페이지_매장번호] NVARCHAR(255) NULL,
    [배달가능지역] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TB_지점정보] (
    [Nint_영업시간_사용] NVARCHAR(255) NULL,
    [Nint_영업시작_시간] NVARCHAR(255) NULL,
    [Nint_영업시작_분] NVARCHAR(255) NULL,
    [Nint_영업마감_시간] NVARCHAR(255) NULL,
    [Nint_영업마감_분] NVARCHAR(255) NULL,
    [국세청사업자등록번호] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tbl_ABCjunpyo] (
    [접수시간] DATETIME NULL,
    [합승번호] INT NULL,
    [비고] NVARCHAR(255) NULL,
    [주문구분] NVARCHAR(255) NULL,
    [상호번호] NVARCHAR(255) NULL,
    [접수상호] NVARCHAR(255) NULL,
    [출발지] NVARCHAR(255) NULL,
    [출발지상세] NVARCHAR(255) NULL,
    [도착지] NVARCHAR(255) NULL,
    [도착지상세] NVARCHAR(255) NULL,
    [물품] NVARCHAR(255) NULL,
    [운임] NVARCHAR(255) NULL,
    [결제구분] NVARCHAR(255) NULL,
    [고객명] NVARCHAR(255) NULL,
    [고객전화] NVARCHAR(255) NULL,
    [call_No] INT NULL
)
GO

CREATE TABLE [tbl_ABClocation] (
    [GRP_CODE] NVARCHAR(255) NULL,
    [call_No] INT NULL
)
GO

CREATE TABLE [tbl_card_name_coorperation_pos] (
    [card_name_pos] NVARCHAR(255) NULL,
    [code] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tbl_PosCardApproval] (
    [pay_check] NVARCHAR(255) NULL,
    [detailPayment] INT NULL,
    [tax] INT NULL,
    [pos_no] NVARCHAR(255) NULL,
    [ApprovalNo] NVARCHAR(255) NULL,
    [ApprovalState] INT NULL,
    [InDate_sort] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tbl_Token_Key] (
    [거래구분] NVARCHAR(255) NULL,
    [발생건수] INT NULL,
    [laon_1_수수료] INT NULL,
    [laon_5_수수료] INT NULL,
    [laon_3_수수료] INT NULL,
    [s_할부수수료] NVARCHAR(255) NULL,
    [laon_6_수수료] INT NULL,
    [s_6_법인수수료] NVARCHAR(255) NULL,
    [laon_2_수수료] INT NULL,
    [요청금액] INT NULL,
    [current_user] NVARCHAR(255) NULL,
    [device_id] NVARCHAR(255) NULL,
    [대리점ID] NVARCHAR(255) NULL,
    [직원ID] NVARCHAR(255) NULL,
    [요청상점ID] NVARCHAR(255) NULL,
    [요청전문] NVARCHAR(255) NULL,
    [TOKEN_KEY] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TBL_입출금관리_지점별_20171024_20180927] (
    [입출금_날짜] NVARCHAR(255) NULL,
    [사번] NVARCHAR(255) NULL,
    [신규사번] NVARCHAR(255) NULL,
    [신규지점] NVARCHAR(255) NULL,
    [신규사무실번호] NVARCHAR(255) NULL,
    [상점번호] NVARCHAR(255) NULL,
    [상점실명] NVARCHAR(255) NULL,
    [전표번호] NVARCHAR(255) NULL,
    [사용금액] NVARCHAR(255) NULL,
    [사무실번호] NVARCHAR(255) NULL,
    [지점명] NVARCHAR(255) NULL,
    [은행_번호] NVARCHAR(255) NULL,
    [입출금구분] NVARCHAR(255) NULL,
    [입출금액] NVARCHAR(255) NULL,
    [일자] NVARCHAR(255) NULL,
    [계좌번호] NVARCHAR(255) NULL,
    [계좌주] NVARCHAR(255) NULL,
    [입출금지점명] NVARCHAR(255) NULL,
    [입출금_사무실_번호] NVARCHAR(255) NULL,
    [등록일자_회계] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tbl_처리중내역] (
    [ID] NVARCHAR(255) NULL,
    [상점ID] NVARCHAR(255) NULL,
    [처리종류] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tbl_출고내역_2017_20171228완료취소] (
    [처리_날짜] NVARCHAR(255) NULL,
    [사무실_번호] NVARCHAR(255) NULL,
    [지점명] NVARCHAR(255) NULL,
    [처리자_번호] NVARCHAR(255) NULL,
    [전표번호] NVARCHAR(255) NULL,
    [처리건수] NVARCHAR(255) NULL,
    [처리금액] NVARCHAR(255) NULL,
    [사번] NVARCHAR(255) NULL,
    [처리지점명] NVARCHAR(255) NULL,
    [tbl_Key] NVARCHAR(255) NULL,
    [의뢰구분] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblAlarmSummary] (
    [HostName] NVARCHAR(255) NULL,
    [PriorityID] NVARCHAR(255) NULL,
    [SortNo] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblCMSData] (
    [CreateDT] NVARCHAR(255) NULL,
    [포인트충전] INT NULL,
    [CMS충전] INT NULL,
    [현금충전] INT NULL,
    [Msg] NVARCHAR(255) NULL,
    [입금액] INT NULL,
    [가맹점ID] NVARCHAR(255) NULL,
    [계좌번호] NVARCHAR(255) NULL,
    [Create_dt] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblEBRModule] (
    [Steptext] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblEBRMonitorRecipe] (
    [RecipeNumber] NVARCHAR(255) NULL,
    [StartDateTime] NVARCHAR(255) NULL,
    [HostName] NVARCHAR(255) NULL,
    [SteptText] NVARCHAR(255) NULL,
    [UserName] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblEBRTemplateStep] (
    [RecipeNumber] NVARCHAR(255) NULL,
    [Steptext] NVARCHAR(255) NULL,
    [HostName] NVARCHAR(255) NULL,
    [SteptText] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblEHFAnas] (
    [dpID] NVARCHAR(255) NULL,
    [GasInfluxFlag] NVARCHAR(255) NULL,
    [GasInfluxAdjust] NVARCHAR(255) NULL,
    [installation] NVARCHAR(255) NULL,
    [fc] NVARCHAR(255) NULL,
    [wellname] NVARCHAR(255) NULL,
    [ADMA] NVARCHAR(255) NULL,
    [SDP1] NVARCHAR(255) NULL,
    [fcblockmultiplier] NVARCHAR(255) NULL,
    [FFDFlag] NVARCHAR(255) NULL,
    [workflowtype] NVARCHAR(255) NULL,
    [Grade] NVARCHAR(255) NULL,
    [Recommendation] NVARCHAR(255) NULL,
    [Comment] NVARCHAR(255) NULL,
    [TimeStamp] NVARCHAR(255) NULL,
    [FC1] NVARCHAR(255) NULL,
    [WaterSGParameter] NVARCHAR(255) NULL,
    [WaterSGPower] NVARCHAR(255) NULL,
    [OverrideRec] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblModuleState] (
    [HostName] NVARCHAR(255) NULL,
    [DateTime] NVARCHAR(255) NULL,
    [ModuleNo] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblOFmgt] (
    [wellname] NVARCHAR(255) NULL,
    [fc] INT NULL,
    [name] NVARCHAR(255) NULL,
    [value] NVARCHAR(255) NULL
)
GO

CREATE TABLE [tblSangpumConnectInfo] (
    [GUBUN] NVARCHAR(255) NULL,
    [readgubun] NVARCHAR(255) NULL,
    [senddate] NVARCHAR(255) NULL,
    [memo] NVARCHAR(255) NULL,
    [idx] INT IDENTITY(1,1) PRIMARY KEY
)
GO

CREATE TABLE [tCustomerComm] (
    [CM_사용자코드] NVARCHAR(255) NULL,
    [CM_Title] NVARCHAR(255) NULL,
    [CM_주문유형] INT NULL,
    [CM_전화번호] NVARCHAR(255) NULL,
    [CM_지점코드] NVARCHAR(255) NULL,
    [CM_메모1] NVARCHAR(255) NULL,
    [CM_메모3] NVARCHAR(255) NULL,
    [CM_메모4] NVARCHAR(255) NULL,
    [CM_메모9] NVARCHAR(255) NULL,
    [CM_분류1] NVARCHAR(255) NULL,
    [CM_소비일시] NVARCHAR(255) NULL,
    [CM_고객SID] INT IDENTITY(1,1) PRIMARY KEY,
    [CM_생성일] NVARCHAR(255) NULL,
    [CM_MainTitle] NVARCHAR(255) NULL,
    [CM_차량번호] NVARCHAR(255) NULL,
    [CM_전화번호2] NVARCHAR(255) NULL,
    [CM_분류3] NVARCHAR(255) NULL,
    [CM_분류8] NVARCHAR(255) NULL,
    [CM_분류11] NVARCHAR(255) NULL,
    [CM_메모2] NVARCHAR(255) NULL,
    [CM_메모5] NVARCHAR(255) NULL,
    [CM_분류2] NVARCHAR(255) NULL,
    [CM_분류5] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TensaoOleo] (
    [stampToLog] NVARCHAR(255) NULL,
    [sensors] NVARCHAR(255) NULL,
    [IPAdress] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TERMINAL_TIME_] (
    [DK_report_Number] NVARCHAR(255) NULL,
    [TERMINAL_TIME_Number] NVARCHAR(255) NULL,
    [Number_] INT IDENTITY(1,1) PRIMARY KEY,
    [DK_report_total] INT NULL,
    [DanCode] NVARCHAR(255) NULL,
    [Bank_code] INT NULL,
    [order_date] NVARCHAR(255) NULL
)
GO

CREATE TABLE [TR_ST_PointPay_CardRegist] (
    [iSequence] INT IDENTITY(1,1) PRIMARY KEY,
    [sCardNumber] NVARCHAR(255) NULL,
    [sValidDateYY] NVARCHAR(255) NULL,
    [sValidDateMM] NVARCHAR(255) NULL,
    [sCode] NVARCHAR(255) NULL,
    [sPaySubCode] NVARCHAR(255) NULL
)
GO

CREATE TABLE [VI_010_센터기준상점리스트] (
    [OLD_상점코드] NVARCHAR(255) NULL,
    [OLD_상점명] NVARCHAR(255) NULL,
    [X_상점타입코드Org] NVARCHAR(255) NULL,
    [X_상점타입코드] NVARCHAR(255) NULL,
    [DV_개별상점만] NVARCHAR(255) NULL,
    [DV_기본weight] NVARCHAR(255) NULL
)
GO

CREATE TABLE [WCO_UnpaidFuelManageStore] (
    [WCO_CompanyCode] INT NULL,
    [STO_CompanyCode] INT NULL,
    [NO_ORDER] NVARCHAR(255) NULL
)
GO

CREATE TABLE [XXX_한방간편_주문전표_상점] (
    [배송지] NVARCHAR(255) NULL,
    [접수방법] NVARCHAR(255) NULL,
    [주문전표생성완료자직원아이디] NVARCHAR(255) NULL,
    [주문전표생성완료자아이피] NVARCHAR(255) NULL,
    [주문전표번호] INT NULL,
    [카트번호] NVARCHAR(255) NULL,
    [주문내역] NVARCHAR(255) NULL,
    [상점주문번호] NVARCHAR(255) NULL,
    [업체번호] NVARCHAR(255) NULL,
    [전화번호] NVARCHAR(255) NULL,
    [주문내역변경한시간] NVARCHAR(255) NULL,
    [재난안전문자] INT NULL,
    [약사] INT NULL,
    [VIP] INT NULL,
    [상호] NVARCHAR(255) NULL,
    [약호] NVARCHAR(255) NULL,
    [공급담당자] NVARCHAR(255) NULL,
    [FAX번호] NVARCHAR(255) NULL,
    [자동출력] NVARCHAR(255) NULL,
    [호출처리] INT NULL,
    [일반배송] INT NULL,
    [POSORDERNOCODE] NVARCHAR(255) NULL
)
GO

CREATE TABLE [거래처] (
    [상점번호] NVARCHAR(255) NULL,
    [거래처코드1] NVARCHAR(255) NULL
)
GO

CREATE TABLE [동기_결제응답] (
    [응답메세지] NVARCHAR(255) NULL,
    [토큰] INT NULL,
    [간단응답] NVARCHAR(255) NULL
)
GO

CREATE TABLE [동이름_S_w_202304] (
    [mode_] NVARCHAR(255) NULL,
    [동] NVARCHAR(255) NULL,
    [코드] NVARCHAR(255) NULL,
    [요금지불금액] NVARCHAR(255) NULL,
    [dist1] NVARCHAR(255) NULL,
    [dist2] NVARCHAR(255) NULL,
    [dist3] NVARCHAR(255) NULL,
    [price1] NVARCHAR(255) NULL,
    [price2] NVARCHAR(255) NULL,
    [price3] NVARCHAR(255) NULL,
    [fee1] NVARCHAR(255) NULL,
    [fee2] NVARCHAR(255) NULL,
    [fee3] NVARCHAR(255) NULL,
    [price1b] NVARCHAR(255) NULL,
    [price2b] NVARCHAR(255) NULL,
    [price3b] NVARCHAR(255) NULL,
    [Take_out] NVARCHAR(255) NULL,
    [Cur] NVARCHAR(255) NULL,
    [max_fee] NVARCHAR(255) NULL,
    [max_dist] NVARCHAR(255) NULL,
    [basic_dist] NVARCHAR(255) NULL,
    [적용동] NVARCHAR(255) NULL,
    [옵션] NVARCHAR(255) NULL,
    [S_ID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [메세지참가자] (
    [마지막읽은시간] DATETIME NULL,
    [마지막방참가시간] DATETIME NULL,
    [방번호] INT NULL,
    [보낸이] NVARCHAR(255) NULL,
    [방참가중성] NVARCHAR(255) NULL
)
GO

CREATE TABLE [배송] (
    [출발지역코드] NVARCHAR(255) NULL,
    [출발지상호] NVARCHAR(255) NULL,
    [도착지상호] NVARCHAR(255) NULL,
    [수거시간IDX] NVARCHAR(255) NULL,
    [수수료] INT NULL,
    [접수증번호IDX] NVARCHAR(255) NULL
)
GO

CREATE TABLE [상점_주문내역] (
    [주문수량] NVARCHAR(255) NULL,
    [주문전표번호] NVARCHAR(255) NULL,
    [주문종류번호] NVARCHAR(255) NULL,
    [상점주문내역번호] NVARCHAR(255) NULL,
    [거래처코드] NVARCHAR(255) NULL,
    [공급사코드] INT NULL,
    [주문일자] NVARCHAR(255) NULL,
    [주문수금분류] INT NULL,
    [판매원분류] INT NULL
)
GO

CREATE TABLE [상점정보] (
    [결제방식_선불후불] NVARCHAR(255) NULL,
    [선불금잔액] NVARCHAR(255) NULL,
    [상호] NVARCHAR(255) NULL,
    [지사] NVARCHAR(255) NULL
)
GO

CREATE TABLE [업체잔액내역] (
    [업체남은금액] NVARCHAR(255) NULL,
    [업체랜번호] INT NULL,
    [업체구분] INT NULL,
    [순번] NVARCHAR(255) NULL
)
GO

CREATE TABLE [업체정보] (
    [주소] NVARCHAR(255) NULL,
    [주문번호] INT NULL,
    [POS_마커번지_주문번호_매칭] NVARCHAR(255) NULL
)
GO

CREATE TABLE [전표내역후레시] (
    [출발시간] NVARCHAR(255) NULL,
    [전화번호] NVARCHAR(255) NULL,
    [UserID] NVARCHAR(255) NULL,
    [도착시간] NVARCHAR(255) NULL,
    [배차구분] NVARCHAR(255) NULL,
    [전표번호] NVARCHAR(255) NULL,
    [사번] NVARCHAR(255) NULL
)
GO

CREATE TABLE [주문전표2015] (
    [주문전표번호] INT NULL,
    [주문상태] NVARCHAR(255) NULL,
    [접수자] NVARCHAR(255) NULL,
    [목적지] NVARCHAR(255) NULL,
    [예상금액] INT NULL,
    [출력적요1] NVARCHAR(255) NULL,
    [출력적요2] NVARCHAR(255) NULL,
    [출력적요3] NVARCHAR(255) NULL,
    [출력적요4] NVARCHAR(255) NULL,
    [실비] INT NULL,
    [결재방법] NVARCHAR(255) NULL,
    [접수방법] NVARCHAR(255) NULL,
    [수행거리] INT NULL,
    [주소] INT NULL,
    [도로명] NVARCHAR(255) NULL,
    [상세주소] NVARCHAR(255) NULL,
    [좌표정보] NVARCHAR(255) NULL,
    [고객전화번호] NVARCHAR(255) NULL,
    [출발지] INT NULL,
    [목적지좌표] INT NULL,
    [도착통화] NVARCHAR(255) NULL,
    [배차시간] NVARCHAR(255) NULL,
    [실지급금액] INT NULL,
    [수수료] INT NULL,
    [입금할금액] INT NULL,
    [실비정산콜비] INT NULL,
    [실비정산콜비2] INT NULL,
    [실비정산통행료] INT NULL,
    [실비정산금액] INT NULL,
    [실비정산출력적요1] NVARCHAR(255) NULL,
    [실비정산출력적요2] NVARCHAR(255) NULL,
    [실비정산최종콜비] INT NULL,
    [최종금액적용적요] NVARCHAR(255) NULL,
    [사전공지] NVARCHAR(255) NULL,
    [취소구분] NVARCHAR(255) NULL,
    [취소금액] INT NULL,
    [실비통행료] INT NULL,
    [거리및통행료반영여부] NVARCHAR(255) NULL,
    [관리비율내역] INT NULL,
    [관리비율금액] INT NULL,
    [입금포함여부] INT NULL,
    [직원할인적용] INT NULL
)
GO

CREATE TABLE [처리] (
    [접수증번호IDX] NVARCHAR(255) NULL,
    [수거시간IDX] NVARCHAR(255) NULL,
    [상황] NVARCHAR(255) NULL
)
GO

CREATE TABLE [콜센터배차] (
    [카드결제요청금액] NVARCHAR(255) NULL,
    [N_원번호] INT NULL
)
GO

CREATE TABLE [콜센터상세환경설정] (
    [가맹점아이디] NVARCHAR(255) NULL,
    [가맹점비번] NVARCHAR(255) NULL,
    [전국가맹점UID] NVARCHAR(255) NULL
)
GO

CREATE TABLE [화물정보] (
    [입금액] INT NULL,
    [접수증번호IDX] NVARCHAR(255) NULL,
    [수거시간IDX] NVARCHAR(255) NULL,
    [결제방법] NVARCHAR(255) NULL,
    [입금방법] NVARCHAR(255) NULL,
    [물품가격] INT NULL
)
GO

CREATE TABLE [후불금관리] (
    [출력구분] INT NULL,
    [출력금액] NVARCHAR(255) NULL,
    [담당상점번호] NVARCHAR(255) NULL,
    [등록번호] NVARCHAR(255) NULL
)
GO

-- Stored procedures that the program calls with EXEC. Their bodies do what the callers expect of them.

-- Login (Frm_0_암호입력_상점): records which program and store checked in with the server.
CREATE PROCEDURE up_leesCheckServer_insert
    @구분 NVARCHAR(255), @구분아이디 NVARCHAR(255), @회사구분 NVARCHAR(255), @각사명 NVARCHAR(255), @아이디 NVARCHAR(255)
AS
INSERT INTO leesCheckServer (구분, 구분아이디, 회사구분, 각사명, 아이디, 등록일시)
VALUES (@구분, @구분아이디, @회사구분, @각사명, @아이디, GETDATE())
GO

-- SettingsLoader: keeps the latest state time of one module of one host.
CREATE PROCEDURE GetModuleState
    @HostName NVARCHAR(255), @DateTime NVARCHAR(255), @ModuleNo NVARCHAR(255)
AS
IF EXISTS (SELECT HostName FROM tblModuleState WHERE HostName = @HostName AND ModuleNo = @ModuleNo)
    UPDATE tblModuleState SET [DateTime] = @DateTime WHERE HostName = @HostName AND ModuleNo = @ModuleNo
ELSE
    INSERT INTO tblModuleState (HostName, [DateTime], ModuleNo) VALUES (@HostName, @DateTime, @ModuleNo)
GO

-- Prepaid money list: fills the per-day table named by the caller (smsYYYYMMDD) with the deposits
-- (LGT_IN_MONEY_0000) and withdrawals (LGT_OUT_MONEY_0000) and the balance (jego) after each row.
CREATE PROCEDURE LGS_XP_INSERT_TX_SANGJUM_MONEY_jego
    @TableName NVARCHAR(255)
AS
BEGIN
    SET NOCOUNT ON
    EXEC ('DROP TABLE IF EXISTS [' + @TableName + ']')
    EXEC ('SELECT T1, IO_Flag, ym, sbc, [Date], [Time], HDATE, tr_Date, in_tr_date, Save_Money, '''' AS out_Tr_date, 0 AS Out_Money, sbc_Name, pharm, In_Flag, 0 AS jego INTO [' + @TableName + '] FROM LGT_IN_MONEY_0000')
    EXEC ('INSERT INTO [' + @TableName + '] (T1, IO_Flag, ym, sbc, [Date], [Time], HDATE, tr_Date, in_tr_date, Save_Money, out_Tr_date, Out_Money, sbc_Name, pharm, In_Flag, jego) '
        + 'SELECT ''O'', use_div, LEFT(out_Tr_date, 6), sbc, LEFT(out_Tr_date, 8), '''', '''', out_Tr_date, NULL, 0, out_Tr_date, out_Money, sbc_Name, pharm, ''Y'', 0 FROM LGT_OUT_MONEY_0000')
    EXEC ('UPDATE [' + @TableName + '] SET jego = (SELECT SUM(ISNULL(b.Save_Money, 0) - ISNULL(b.Out_Money, 0)) FROM [' + @TableName + '] b '
        + 'WHERE b.sbc = [' + @TableName + '].sbc AND b.tr_Date + b.out_Tr_date <= [' + @TableName + '].tr_Date + [' + @TableName + '].out_Tr_date)')
END
GO
