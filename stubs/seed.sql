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

-- ================================================================ note box (006_LandeTra: issue 4)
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

-- ================================================================ SMS, top-up and service-fee dialogs (Quariza: issue 15)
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
