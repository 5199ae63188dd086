-- The smallest data set to log in: one company, its shop (member) and one user, ID demo, password demo1234
-- (stored as the lowercase hex MD5 the program sends). Loaded by stubs/start.sh after db/*.sql; re-running
-- it puts the same rows back.
USE CRM_FoodDB;
REPLACE INTO TB_Company (CompanyKey, CompanyTitle, ProgramDiv)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '두탑 샘플급식', '');
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CisoAuth, ProviderPwd)
VALUES (1, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '본점', '샘플초등학교', 'M0000001', MD5('demo1234'));
REPLACE INTO TB_User (UserIdx, CompanyKey, MemberIdx, UserID, UserPwd, UserName, Mobile, Email, ProgramDiv, MultiID,
                      AuthEtc, AuthMemberIn, AuthShowOrg, GuestTF, MainUserTF, MemberTF, UseTF)
VALUES (1, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 'demo', MD5('demo1234'), '홍길동', '01012345678',
        'demo@example.com', '', '', 1, 1, 1, 0, 1, 0, 1);

-- ================================================================ note box (LandeTra)
-- A second shop and user to write notes to (ID demo2, password demo1234), and the push server: the
-- stand-in stubs/PushRelay on 127.0.0.1:14350 with this push key.
USE CRM_FoodDB;
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CisoAuth, ProviderPwd)
VALUES (2, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '분점', '샘플중학교', 'M0000002', MD5('demo1234'));
REPLACE INTO TB_User (UserIdx, CompanyKey, MemberIdx, UserID, UserPwd, UserName, Mobile, Email, ProgramDiv, MultiID,
                      AuthEtc, AuthMemberIn, AuthShowOrg, GuestTF, MainUserTF, MemberTF, UseTF)
VALUES (2, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, 'demo2', MD5('demo1234'), '김영희', '01012345679',
        'demo2@example.com', '', '', 0, 0, 0, 0, 0, 0, 1);
USE CRM_FoodAdDB;
REPLACE INTO TB_CisoCfg (CisoCfgIdx, CisoPSKey, CisoMSIP, CisoMSPort) VALUES (1, 'NotePushKey2026', '127.0.0.1', 14350);
-- ================================================================ end of note box

-- ================================================================ SMS, top-up and service-fee dialogs (Quariza)
-- The seed company's account with the vendor's services: no identity check on record, no sender number, no SMS
-- balance, the service fee paid up to the end of 2026. The vendor's bank account for transfers, and one notice.
USE PJ_PublicServiceDB;
REPLACE INTO TB_Company_Service (CompanyKey, CompanyTitle, EmpName, EmpMobile, ProgramCodeMain, SmsCharge, PriceService, LimitDate)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '두탑 샘플급식', '홍길동', '01012345678', 'ObmeVex', 0, 30000, '2026-12-31');
REPLACE INTO TB_Brinetec_Bank (BankIdx, BankTitle, BankNumber, BankName) VALUES (1, '예시은행', '000-000000-00-000', '예시상사');
USE CO_CALROFEN;
REPLACE INTO CS_NOTICE (NoticeKey, ProgramCode, NoticeTF, NoticeTitle, NoticeContents, RegDate)
VALUES (1, 'ObmeVex', 1, '문자 발송 안내', '문자를 보내려면 발신번호 관리에서 본인 확인과 발신번호 등록을 먼저 하여 주세요.', '2026-12-01');
-- ================================================================ end of SMS, top-up and service-fee dialogs

-- ================================================================ inbound list, claims, printed statements (ObmeVex frmDoOutputCart)
-- The supplier's store (with its seal) that serves shop 1, five goods, one received order of this month for shop 1
-- (lines three and two days ago, yesterday and in ten days), the default print forms #7 (transaction statement)
-- and #22 (receiving inspection sheet), the order-cutoff settings and the web address of the file host.
USE CRM_FoodDB;
UPDATE TB_Company SET OrderCloseTime = '17:00', OrderAfterTF = 1, OrderAutoObtain = 1, OrderSatTF = 1, OrderSunTF = 1,
       FileWebUrl = 'http://127.0.0.1:14380'
 WHERE CompanyKey = '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01';
REPLACE INTO TB_Store (StoreIdx, CompanyKey, CompanyTitle, CompanyNickName, CompanyName, CompanyNumber, Address1, Address2, `Condition`,
                       Item, Tel, Fax, BankName, BankAccount, BankOwner, CompanySign)
VALUES (1, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '두탑식품 주식회사', '두탑식품', '이대표', '123-45-67890', '서울특별시 중구 세종대로 1',
        '2층', '도소매', '식자재', '02-123-4567', '02-123-4568', '예시은행', '111-222-333333', '두탑식품', 0x89504e470d0a1a0a0000000d49484452000000400000004008030000009db781ec00000099504c5445000000d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010d01010ffffff3259e18a0000003174524e53002a588ab8dff6de1b67d6d7014a03390a96ed823f0804270f0b6645e4464fa7616036f705e30217ec81891ab90912972bbac72eb4000001d94944415458c3cd57db6282300c0de840100648459c4e3775eadcdcc6feffe3464b29172db4c687e5a94d730e3449db04e01f8b610e860f5666d9c38169e882478e9b3565ec8c94d19edf4617e2fa8f4a7833938be9f5c2032beb122be8868791309dc464cab5098927421f851df8993073d2d6d2fc49accda4f805b75892ab5b254bbefedce3bd95d453abd2975df8750a7249d77206feff2f3d517a2dcc1632ff11e81372dd9361a1def4e201368569d8d4468adfaffe216ae802a5fd37fd50cfc964cbfcaf880760b1d82695a28860aa4c90b662b92bf247195f66d4ae9cfa74f656e59ff42c0a0b8f65b55f4edd5604fa098a48b87c32628b7b2d823d9bf35bce61e717b4081a20b6838326c1a1da03cbe2096812c051e4b34147ef9704bf75b92488a9c2105944b40988c8a553cd9f1a041f5471a2a34f3a3a6b139ca9624847762b0b14095826d874c44ea2a74de0b11329cc419ba0c261fec0ba8b0fd051c0e4c1e02e99883e0be8d388be0ff03712fa4e44dfcaf87701fd32a1dfc6db5e67abf63aa3eb037c8582af91d0551abe4ec457aaf85a59bd5a5fc83e50ef17be5a4b5347acc9fb853c9adfc22cef58e65cbb27f151e83b3b1640f74cb924c8ae0d68df38be8a56ed1ba9e03a572e3f79ef6cdfda3babcb1fd57016e0a0f4f7450000000049454e44ae426082);
UPDATE TB_Member SET StoreIdx = 1, CompanyNickName = CompanyTitle, CompanyNumber = '222-33-44444', Address1 = '서울특별시 종로구 학교로 10',
       Address2 = '급식실', Tel = '02-765-4321', Fax = '02-765-4322', `Condition` = '교육', Item = '급식', Email = 'school@example.com'
 WHERE CompanyKey = '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01' AND MemberIdx IN (1, 2);
REPLACE INTO TB_Goods (GoodsIdx, CompanyKey, GoodsCode, GoodsName, GoodsStd, UnitText, GoodsCompany, Nation, GoodsMemo, TaxDiv, PriceBuy,
                       PriceShow, OrderDDay, OrderDTime, PointOrderTF, Process, StoreIdx)
VALUES (901, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G901', '깐양파', '1kg', 'kg', '두탑농산', '국내산', '', 'C', 1500, 2000, 1, '0', 1, 'A', 1),
       (902, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G902', '대파', '1단', '단', '두탑농산', '국내산', '', 'C', 2500, 3000, 1, '0', 1, 'A', 1),
       (903, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G903', '식용유', '1.8L', '통', '바른식품', '국내산', '', 'A', 6000, 7700, 1, '0', 0, 'A', 1),
       (904, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G904', '돼지고기 앞다리', '1kg', 'kg', '한돈', '국내산', '', 'C', 9000, 11000, 1, '0', 1, 'A', 1),
       (905, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G905', '간장', '900ml', '병', '바른식품', '국내산', '', 'A', 3000, 4400, 1, '0', 0, 'A', 1);
SET @d = CAST(DATE_FORMAT(CURDATE(), '%Y%m') AS INT);
DELETE FROM TB_Obtain_Detail WHERE CompanyKey = '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01' AND DateIdx = @d AND ObtainIdx = 1;
REPLACE INTO TB_Obtain (CompanyKey, DateIdx, ObtainIdx, DoDate, MemberIdx, StoreIdx, OrderTitle, UserIdx)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, CURDATE() - INTERVAL 5 DAY, 1, 1, '이달 식자재 발주', 1);
INSERT INTO TB_Obtain_Detail (CompanyKey, DateIdx, ObtainIdx, DetailIdx, DetailIdxPre, ReserveDate, GoodsIdx, GoodsCount, GoodsCountOrg,
                              GoodsPriceShow, GoodsPrice, GoodsTax, DetailMemo, SchoolNickName, TargetName, DocDate, DetailNo, UserIdx)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 1, 1, CURDATE() - INTERVAL 3 DAY, 901, 10, 10, 2000, 20000, 0, '', '샘플초', '조리실', CURDATE() - INTERVAL 3 DAY, 1, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 2, 2, CURDATE() - INTERVAL 3 DAY, 903, 2, 2, 7700, 15400, 1400, '', '샘플초', '조리실', CURDATE() - INTERVAL 3 DAY, 2, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 3, 3, CURDATE() - INTERVAL 2 DAY, 902, 5, 5, 3000, 15000, 0, '', '샘플초', '조리실', CURDATE() - INTERVAL 2 DAY, 1, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 4, 4, CURDATE() - INTERVAL 2 DAY, 902, 3, 3, 3000, 9000, 0, '', '샘플초', '조리실', CURDATE() - INTERVAL 2 DAY, 2, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 5, 5, CURDATE() - INTERVAL 1 DAY, 904, 4.5, 4.5, 11000, 49500, 0, '오전 배송', '샘플초', '조리실', CURDATE() - INTERVAL 1 DAY, 1, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 6, 6, CURDATE() - INTERVAL 1 DAY, 905, 6, 6, 4400, 26400, 2400, '', '샘플초', '조리실', CURDATE() - INTERVAL 1 DAY, 2, 1),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', @d, 1, 7, 7, CURDATE() + INTERVAL 10 DAY, 901, 8, 8, 2000, 16000, 0, '', '샘플초', '조리실', CURDATE() + INTERVAL 10 DAY, 1, 1);
REPLACE INTO TB_Cfg_PrintCartInfo (CompanyKey, PrintCartIdx, PrintTitleReal, NameCart, NameOutList, AgreeName, FontName, FontSize, Dan,
                                   Height, HeightHeader, CountWayDiv, OrderDiv, OrderDiv2, PagingTF, PagingTitleTF, PagingStoreTitleTF,
                                   PagingStoreTelTF, PagingSchoolTitleTF, PagingReserveDateTF)
VALUES ('', 7, '거 래 명 세 표', '', '', '', 'NanumGothic', 9, 2, 6, 7, 'A', 'A', 'A', 0, 0, 0, 0, 0, 1),
       ('', 22, '입고검수서 [일자]', '입고검수서', '입고내역', '검수자:              (인)', 'NanumGothic', 9, 1, 6, 7, 'A', 'A', 'A', 1, 1, 1, 1, 0, 0);
DELETE FROM TB_Cfg_PrintCart WHERE CompanyKey = '' AND PrintCartIdx IN (7, 22);
INSERT INTO TB_Cfg_PrintCart (CompanyKey, PrintCartIdx, SortNo, FieldName, PrintTitleReal, Width, Align, BoldTF, UseTF)
VALUES ('', 7, 1, 'NO', 'No', 20, 2, 0, 1), ('', 7, 2, 'ReserveDate', '일자', 40, 2, 0, 1),
       ('', 7, 3, 'GoodsName', '품명', 120, 1, 1, 1), ('', 7, 4, 'GoodsStd', '규격', 55, 1, 0, 1),
       ('', 7, 5, 'UnitText', '단위', 30, 2, 0, 1), ('', 7, 6, 'GoodsCount', '수량', 40, 3, 0, 1),
       ('', 7, 7, 'GoodsPriceShow', '단가', 50, 3, 0, 1), ('', 7, 8, 'GoodsPrice', '공급가액', 60, 3, 0, 1),
       ('', 7, 9, 'GoodsTax', '세액', 45, 3, 0, 1), ('', 7, 10, 'DetailMemo', '비고', 60, 1, 0, 1),
       ('', 22, 1, 'NO', 'No', 25, 2, 0, 1), ('', 22, 2, 'ReserveDate', '입고일', 70, 2, 0, 1),
       ('', 22, 3, 'GoodsName', '품명', 120, 1, 1, 1), ('', 22, 4, 'GoodsStd', '규격', 60, 1, 0, 1),
       ('', 22, 5, 'UnitText', '단위', 35, 2, 0, 1), ('', 22, 6, 'GoodsCount', '수량', 45, 3, 0, 1),
       ('', 22, 7, 'Nation', '원산지', 50, 2, 0, 1), ('', 22, 8, 'GoodsPriceTot', '금액', 65, 3, 0, 1),
       ('', 22, 9, 'DetailMemo', '검수 비고', 90, 1, 0, 1);
-- ================================================================ end of inbound list, claims, printed statements

-- ================================================================ program start (ObmeVex)
-- A multi-ID pair for 아이디 전환 (F10): center (the seed shop) and center2 (its own shop), password demo1234,
-- both under the multi ID "center". The seed company's holidays (order calendar). No file is mandatory for
-- ObmeVex (PJ_PublicServiceDB.TB_Program_Updater stays empty for it): the mandatory check ends the program when a
-- listed file is missing beside the running exe, and a test host runs frmMainMDI from the test platform's folder.
USE CRM_FoodDB;
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CisoAuth, ProviderPwd)
VALUES (101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '센터', '샘플고등학교', 'M0000101', MD5('demo1234'));
REPLACE INTO TB_User (UserIdx, CompanyKey, MemberIdx, UserID, UserPwd, UserName, Mobile, Email, ProgramDiv, MultiID,
                      AuthEtc, AuthMemberIn, AuthShowOrg, GuestTF, MainUserTF, MemberTF, UseTF)
VALUES (101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 'center', MD5('demo1234'), '이센터', '01012340101',
        'center@example.com', '', 'center', 1, 1, 1, 0, 1, 0, 1),
       (102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 101, 'center2', MD5('demo1234'), '박센터', '01012340102',
        'center2@example.com', '', 'center', 0, 1, 0, 0, 0, 0, 1);
INSERT IGNORE INTO TB_Cfg_Holiday (CompanyKey, RegDate)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '2026-12-25'), ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '2027-01-01');
-- ================================================================ end of program start

-- ================================================================ account, session and community board (ObmeVex)
-- Schools to sign up with (AddressIdx: Quariza's region codes, 155 서울 강서구, 36 경기 성남시); two boards, one
-- allowing a hidden author, and a welcome article; two users for these jobs' tests and tries: acct6 (shop
-- 601) and board13 (shop 1301), password demo1234.
USE PJ_PublicServiceDB;
REPLACE INTO TB_School (SchoolIdx, SchoolTitle, Address, AddressIdx) VALUES
  (11, '강서예시고등학교', '서울특별시 강서구 예시로 1', 155),
  (12, '성남예시초등학교', '경기도 성남시 예시로 2', 36);
USE CRM_FoodAdDB;
REPLACE INTO TB_Def_Board (BoardCode, BoardName, ErpVisibleTF, MarketWriteTF, AuthorHideTF, CommentTF, SortNo) VALUES
  ('FREE', '자유게시판', 1, 1, 1, 1, 1),
  ('INFO', '급식정보', 1, 1, 0, 1, 2);
REPLACE INTO TB_Board_Article (ArticleIdx, BoardCode, ArticleTitle, ArticleContents, AuthorName, AuthorCompany, CompanyKey, UserIdx, RegDate)
VALUES (1, 'INFO', '커뮤니티 게시판을 시작합니다', '급식 정보와 요령을 나누어 주세요.', '관리자', '두탑 샘플급식',
        '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, NOW());
USE CRM_FoodDB;
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CisoAuth, ProviderPwd, CompaNo, CompanyOwner, Address1, Mobile, Email)
VALUES (601, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '계정점', '계정초등학교', 'M0000601', MD5('demo1234'), '1234567890', '이계정',
        '서울특별시 강서구 예시로 6', '01060000006', 'acct6@example.com'),
       (1301, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '게시점', '게시중학교', 'M0001301', MD5('demo1234'), '', '', '', '', '');
REPLACE INTO TB_User (UserIdx, CompanyKey, MemberIdx, UserID, UserPwd, UserName, Mobile, Email, ProgramDiv, MultiID,
                      AuthEtc, AuthMemberIn, AuthShowOrg, GuestTF, MainUserTF, MemberTF, UseTF)
VALUES (601, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 601, 'acct6', MD5('demo1234'), '이계정', '01060000006', 'acct6@example.com',
        '', '', 1, 1, 1, 0, 1, 0, 1),
       (1301, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1301, 'board13', MD5('demo1234'), '박게시', '01013000013', 'board13@example.com',
        '', '', 0, 0, 0, 0, 0, 0, 1);
-- ================================================================ end of account, session and community board

-- ================================================================ accounting and attendance (ObmeVex)
-- The seed site (member 1) has business entity 1; the second site (member 2) has none, so its closing is refused.
-- Two customers of site 1 with the meal time 중식, expense account titles (a group of three and a formula row summing
-- the group by its name), the
-- month settings of the P&L and pay rates, and one goods item to count.
USE CRM_FoodDB;
UPDATE TB_Member SET StoreIdx = 1 WHERE MemberIdx = 1;
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CompanyNickName, Process, StoreIdx)
VALUES (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '김담당', '샘플초등학교 학부모회', '샘플초교', 'A', 0),
       (1102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '이담당', '샘플교육청', '교육청', 'A', 0);
REPLACE INTO TB_Do_Recipe_TimeDiv (TimeDivIdx, CompanyKey, MemberIdx, TimeDivName, ColorNumber, OrderNumber)
VALUES (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '중식', 0, 1),
       (1102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, '중식', 0, 1);
REPLACE INTO TB_Member_Agency (CompanyKey, MemberIdx, AgencyMemberIdx)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 1101), ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 1102),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, 1101);
REPLACE INTO TB_Member_TimeDiv (CompanyKey, TimeDivIdx, MemberIdx)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1101, 1101), ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1101, 1102),
       ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1102, 1101);
REPLACE INTO TB_Money_Account (AccountIdx, CompanyKey, GoodsCode, AccountName, AccountGroup, AccountSumText, InOutDiv, OrderNumber)
VALUES (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '501', '소모품비', '경비', '', 'O', 1),
       (1102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '502', '수도광열비', '경비', '', 'O', 2),
       (1103, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '503', '차량유지비', '경비', '', 'O', 3),
       (1104, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '401', '식대수입', '수입', '', 'I', 4),
       (1105, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '900', '경비합계', '합계', '경비', 'B', 5);
REPLACE INTO TB_Company_Cfg (CompanyKey, DateIdx, PriceEtcRate, PriceShareRate, Tax, CompanyPayRate, AttRate1, AttRate2, AttRate3, AttRate4, AttRate5, AttRate6)
VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '20260101', 3, 10, 1, 0.08358, 9.4, 1.003, 0.65, 0.01, 4.03, 8.3);
REPLACE INTO TB_Goods (GoodsIdx, CompanyKey, GoodsCode, GoodsCompany, GoodsName, GoodsStd, UnitText, Nation, TaxDiv)
VALUES (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'G1101', '샘플식품', '쌀', '20kg', '포', '국산', 'D');
-- ================================================================ end of accounting and attendance

-- ================================================================ menus and recipes (ObmeVex frmMenuManager2 and the recipe screens)
-- Goods to match ingredients to, each site's meal times and food types, two recipes of the first site (본점) to plan
-- meals with, and a public recipe of the second site (분점) for the first to find and copy. Ids from 9001 up (중식 shares the
-- rows 1101/1102 the sales seed gives the two sites), so re-running puts the same rows back.
USE CRM_FoodDB;
REPLACE INTO TB_Goods (GoodsIdx, CompanyKey, GoodsCode, GoodsName, GoodsStd, UnitText, GoodsCompany, Nation, TaxDiv, PriceShow,
                       OrderDDay, OrderDTime, PointOrderTF, Process) VALUES
 (9101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'M9101', '소고기 불고기용', '1kg', 'kg', '한우마을', '국내산', 'B', 32000, 1, '0', 1, 'A'),
 (9102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'M9102', '백미', '10kg', '포', '햇살농협', '국내산', 'B', 38000, 1, '0', 1, 'A'),
 (9103, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'M9103', '두부', '500g', '모', '콩마을', '국내산', 'A', 1800, 1, '0', 1, 'A'),
 (9104, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 'M9104', '애호박', '1개', '개', '햇살농협', '국내산', 'B', 1500, 1, '0', 1, 'A');
REPLACE INTO TB_Do_Recipe_TimeDiv (TimeDivIdx, CompanyKey, MemberIdx, TimeDivName, ColorNumber, OrderNumber) VALUES
 (9001, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '조식', -16776961, 1),
 (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '중식', -16744448, 2),
 (9003, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '석식', -8388480, 3),
 (1102, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, '중식', -16744448, 1);
REPLACE INTO TB_Do_Recipe_FoodDiv (FoodDivIdx, CompanyKey, MemberIdx, FoodDivName, ColorNumber, OrderNumber) VALUES
 (9001, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '밥', -16777216, 1),
 (9002, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '국', -16776961, 2),
 (9003, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '반찬', -16744448, 3),
 (9011, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, '반찬', -16744448, 1);
REPLACE INTO TB_Do_Recipe (RecipeIdx, CompanyKey, MemberIdx, RecipeName, FoodDivIdx, TimeDivIdx, Process, PublicTF, EtcMemo) VALUES
 (9001, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '흰밥', 9001, 1101, 'A', 0, ''),
 (9002, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, '두부조림', 9003, 1101, 'A', 0, ''),
 (9011, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, '소불고기', 9011, 1102, 'A', 1, '분점 공개 레시피');
DELETE FROM TB_Do_Recipe_Detail WHERE RecipeIdx IN (9001, 9002, 9011);
REPLACE INTO TB_Do_Recipe_Detail (DetailIdx, CompanyKey, RecipeIdx, GoodsIdx, GoodsCountOne, BidGoodsName, BidGoodsStd, Unit, BidGoodsMemo, GoodsPriceOrg, DetailMemo) VALUES
 (9001, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 9001, 9102, 0.1, '쌀', '', 'kg', '', 0, ''),
 (9002, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 9002, 9103, 0.25, '두부', '', '모', '', 0, ''),
 (9011, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 9011, 9101, 0.08, '소고기', '불고기용', 'kg', '국내산', 0, ''),
 (9012, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 9011, 0, 0.02, '양파', '', 'kg', '', 0, '');
-- ================================================================ end of menus and recipes

-- ================================================================ orders, goods, partners (ObmeVex)
-- Goods groups and four goods of the ordering jobs (701 with a picture, served by the file-server stand-in from
-- the address TB_Company.FileWebUrl; 704 stopped), and a partner of the demo shop (member 701) with its address,
-- taking the meal time 중식. The company's ordering rules are the inbound section's (cut-off 17:00, auto-accept).
USE CRM_FoodDB;
REPLACE INTO TB_Goods_Group (GoodsGroupIdx, CompanyKey, GoodsGroupName) VALUES
  (1, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '농산물'), (2, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '축산물'),
  (3, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '공산품');
REPLACE INTO TB_Goods (GoodsIdx, CompanyKey, GoodsGroupIdx, GroupDiv, GoodsCode, GoodsCompany, GoodsName, GoodsStd, UnitText, Nation,
                       GoodsMemo, TaxDiv, PriceShow, PriceBuy, OrderDDay, OrderDTime, PointOrderTF, Process, StoreIdx, Image1, EditDate) VALUES
  (701, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 'A', 'G701', '햇살농장', '햇양파', '1kg', 'kg', '국내산', '깐양파', 'C', 2500, 2000, 1, '0', 1, 'A', 1, 'png', '2026-01-01'),
  (702, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 2, 'A', 'G702', '한우마을', '한우 불고기', '1kg', 'kg', '국내산', '1등급', 'C', 32000, 27000, 1, '0', 1, 'A', 1, '', '2026-01-01'),
  (703, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 3, 'B', 'G703', '바른식품', '진간장', '1.8L', '병', '국내산', '', 'A', 6600, 5000, 1, '0', 0, 'A', 1, '', '2026-01-01'),
  (704, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 'A', 'G704', '햇살농장', '쪽파', '1kg', 'kg', '국내산', '단종', 'C', 3000, 2400, 1, '0', 1, 'B', 1, '', '2026-01-01');
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CompanyNickName, RepresentTel, Mobile, Zip, Address1, Address2, Process)
VALUES (701, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '이담당', '한빛식자재 주식회사', '한빛식자재', '0212345678', '01098765432', '04524',
        '서울특별시 중구 세종대로 110', '1층', 'A');
REPLACE INTO TB_Member_Agency (CompanyKey, MemberIdx, AgencyMemberIdx) VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1, 701);
REPLACE INTO TB_Member_TimeDiv (CompanyKey, TimeDivIdx, MemberIdx) VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1101, 701);
-- ================================================================ end of orders, goods, partners

-- ================================================================ accounting: a site without a business entity (ObmeVex)
-- Site 1103 (user nostore, password demo1234) has no store set, so its closing is refused; it sells to customer 1101.
USE CRM_FoodDB;
REPLACE INTO TB_Member (MemberIdx, CompanyKey, MemberName, CompanyTitle, CompanyNickName, Process, StoreIdx)
VALUES (1103, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', '별관', '샘플고등학교', '별관', 'A', 0);
REPLACE INTO TB_User (UserIdx, CompanyKey, MemberIdx, UserID, UserPwd, UserName, ProgramDiv, AuthEtc, UseTF)
VALUES (1101, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1103, 'nostore', MD5('demo1234'), '박별관', '', 1, 1);
REPLACE INTO TB_Do_Recipe_TimeDiv (TimeDivIdx, CompanyKey, MemberIdx, TimeDivName, ColorNumber, OrderNumber)
VALUES (1103, '0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1103, '중식', 0, 1);
REPLACE INTO TB_Member_Agency (CompanyKey, MemberIdx, AgencyMemberIdx) VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1103, 1101);
REPLACE INTO TB_Member_TimeDiv (CompanyKey, TimeDivIdx, MemberIdx) VALUES ('0c6f3b52-5d1e-4c4b-9a57-2f0d8c1e7a01', 1103, 1101);
-- ================================================================ end of accounting: a site without a business entity

-- ================================================================ address search (Quariza frmZipRoad)
-- A few addresses to find by road name (세종대로, 판교역로), place (종로구, 삼평동) or building (시청).
USE PJ_PublicServiceDB;
REPLACE INTO TB_ZipRoad (ZipRoadIdx, ZipCode, RoadAddress, LotAddress, BuildingName) VALUES
  (1, '04524', '서울특별시 중구 세종대로 110', '서울특별시 중구 태평로1가 31', '서울특별시청'),
  (2, '03172', '서울특별시 종로구 세종대로 209', '서울특별시 종로구 세종로 1-57', '정부서울청사'),
  (3, '03045', '서울특별시 종로구 사직로 161', '서울특별시 종로구 세종로 1-1', '경복궁'),
  (4, '13494', '경기도 성남시 분당구 판교역로 235', '경기도 성남시 분당구 삼평동 681', '에이치스퀘어'),
  (5, '13487', '경기도 성남시 분당구 판교역로 166', '경기도 성남시 분당구 백현동 532', '카카오판교아지트');
-- ================================================================ end of address search
