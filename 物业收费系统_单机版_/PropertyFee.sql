-- 物业收费系统(单机版) database schema (SQLite). The OleDb stand-in runs this script to create the database file
-- named by the connection string when that file does not exist yet.
-- Text columns compare case-insensitively (NOCASE), as Jet did. Money that the code writes quoted and reads
-- through CCur()/CDbl() is TEXT; numbers written unquoted are DOUBLE (REAL would read back as Single, NUMERIC as
-- integers). Dates are TEXT 'yyyy-MM-dd[ HH:mm:ss]'. Keys only where the code keeps values unique.

-- 操作员 (frmLogin, FrmUser, frmPassWordChange). PWD = ZalvaNor.Xor_Encrypt.Encrypt(password);
-- Pope = UserInformation.UserPopedomEnum.
CREATE TABLE Operator (UID TEXT COLLATE NOCASE PRIMARY KEY, UNM TEXT COLLATE NOCASE, PWD TEXT, Pope INTEGER,
    Dept TEXT COLLATE NOCASE, Other TEXT COLLATE NOCASE);
CREATE TABLE Popedom (UID TEXT COLLATE NOCASE);

-- 种子号 (ZalvaNor.SeedNumber): one row per name holds the next number, further rows are returned numbers.
CREATE TABLE SeedTable ([Primary] TEXT COLLATE NOCASE, Slave TEXT COLLATE NOCASE);

-- 小区 / 幢 / 单元 / 楼层 / 户型
CREATE TABLE XiaoQu_InfoTable (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE,
    Manager TEXT COLLATE NOCASE);
CREATE TABLE Property_ZhuangDongInfo (Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE, PRIMARY KEY (XiaoQuCode, Code));
CREATE TABLE Property_DanYuanInfo (Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE, Zhuang TEXT COLLATE NOCASE, PRIMARY KEY (XiaoQuCode, Zhuang, Code));
CREATE TABLE Property_Floor (Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE, Zhuang TEXT COLLATE NOCASE, PRIMARY KEY (XiaoQuCode, Zhuang, Code));
CREATE TABLE XiaoQu_JianZhuMianJi (Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    MianJi TEXT COLLATE NOCASE, XiaoQuCode TEXT COLLATE NOCASE, PRIMARY KEY (XiaoQuCode, Code));

-- 代码表: 物业类型, 物业状态 (FeeRate is a factor), 民族, 费用类型
CREATE TABLE WuYeYongTu (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE,
    Description TEXT COLLATE NOCASE, FeeRate DOUBLE DEFAULT 1);
CREATE TABLE OwnerState (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE,
    Description TEXT COLLATE NOCASE, FeeRate DOUBLE DEFAULT 1);
CREATE TABLE Folk (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE);
CREATE TABLE FeeType (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE);

-- 收费项目 and 费率: "select *" fills grids by position, so the column order matters.
CREATE TABLE FeeItem (Code TEXT COLLATE NOCASE PRIMARY KEY, Caption TEXT COLLATE NOCASE, Type TEXT COLLATE NOCASE,
    ObjectTo TEXT COLLATE NOCASE, Description TEXT COLLATE NOCASE);
CREATE TABLE Property_FeeRate (FeeCode TEXT COLLATE NOCASE, FeeRate DOUBLE, Description TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE);

-- 业主
CREATE TABLE XiaoQu_YeZhuInfo (ID TEXT COLLATE NOCASE PRIMARY KEY, XiaoQuCode TEXT COLLATE NOCASE,
    Code TEXT COLLATE NOCASE, HuXing TEXT COLLATE NOCASE, MianJi TEXT COLLATE NOCASE, TypeCode TEXT COLLATE NOCASE,
    StatCode TEXT COLLATE NOCASE, ZuangHao TEXT COLLATE NOCASE, DanYuanHao TEXT COLLATE NOCASE,
    Floor TEXT COLLATE NOCASE, Name TEXT COLLATE NOCASE, Sex TEXT COLLATE NOCASE, Folk TEXT COLLATE NOCASE,
    BirthDay TEXT, Tel TEXT COLLATE NOCASE, WorkUnit TEXT COLLATE NOCASE, RuZhuDay TEXT);

-- The saved query Query_CommunityInfo: owners with the captions of their address.
CREATE VIEW Query_CommunityInfo AS
SELECT yz.ID AS ID, yz.Code AS RoomCode, yz.Name AS Name, yz.HuXing AS DoorShapeCode, hx.Caption AS DoorShape,
       yz.MianJi AS Acreage, yz.XiaoQuCode AS CommunityCode, xq.Caption AS Community,
       yz.ZuangHao AS BuildingCode, zd.Caption AS Building, yz.DanYuanHao AS CellCode, dy.Caption AS Cell,
       yz.Floor AS FloorCode, fl.Caption AS Floor, yz.RuZhuDay AS BeInDay, os.Caption AS State, yt.Caption AS Type
FROM XiaoQu_YeZhuInfo yz
LEFT JOIN XiaoQu_InfoTable xq ON xq.Code = yz.XiaoQuCode
LEFT JOIN Property_ZhuangDongInfo zd ON zd.XiaoQuCode = yz.XiaoQuCode AND zd.Code = yz.ZuangHao
LEFT JOIN Property_DanYuanInfo dy ON dy.XiaoQuCode = yz.XiaoQuCode AND dy.Zhuang = yz.ZuangHao AND dy.Code = yz.DanYuanHao
LEFT JOIN Property_Floor fl ON fl.XiaoQuCode = yz.XiaoQuCode AND fl.Zhuang = yz.ZuangHao AND fl.Code = yz.Floor
LEFT JOIN XiaoQu_JianZhuMianJi hx ON hx.XiaoQuCode = yz.XiaoQuCode AND hx.Code = yz.HuXing
LEFT JOIN OwnerState os ON os.Code = yz.StatCode
LEFT JOIN WuYeYongTu yt ON yt.Code = yz.TypeCode;

-- 应收明细 and its copies (last periods, refunds): "Insert Into ... Select *" needs the same columns in the same order.
-- IsCharged: NULL or '0' unpaid, '1' paid.
CREATE TABLE FeeSumTable (OwnerCode TEXT COLLATE NOCASE, Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    LastReading DOUBLE, ThisReading DOUBLE, Amount TEXT, FeeRate TEXT, Fee TEXT, XiaoQuCode TEXT COLLATE NOCASE,
    [Year] TEXT COLLATE NOCASE, [Month] TEXT COLLATE NOCASE, IsCharged TEXT, ReceiptNo TEXT COLLATE NOCASE, [No] INTEGER);
CREATE TABLE FeeSumTable_Last (OwnerCode TEXT COLLATE NOCASE, Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    LastReading DOUBLE, ThisReading DOUBLE, Amount TEXT, FeeRate TEXT, Fee TEXT, XiaoQuCode TEXT COLLATE NOCASE,
    [Year] TEXT COLLATE NOCASE, [Month] TEXT COLLATE NOCASE, IsCharged TEXT, ReceiptNo TEXT COLLATE NOCASE, [No] INTEGER);
CREATE TABLE FeeSumTable_Return (OwnerCode TEXT COLLATE NOCASE, Code TEXT COLLATE NOCASE, Caption TEXT COLLATE NOCASE,
    LastReading DOUBLE, ThisReading DOUBLE, Amount TEXT, FeeRate TEXT, Fee TEXT, XiaoQuCode TEXT COLLATE NOCASE,
    [Year] TEXT COLLATE NOCASE, [Month] TEXT COLLATE NOCASE, IsCharged TEXT, ReceiptNo TEXT COLLATE NOCASE, [No] INTEGER);

-- 收据 and refund receipts (the refund copy keeps the original number for a moment, so it has no key).
CREATE TABLE FeeSumTable_PRI (ReceiptNo TEXT COLLATE NOCASE PRIMARY KEY, SumFee TEXT, UCase TEXT,
    JiaoFeiFangShi TEXT COLLATE NOCASE, OwnerCode TEXT COLLATE NOCASE, OwnerName TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE, DayTime TEXT, IsReturn TEXT, Operator TEXT COLLATE NOCASE, Fang TEXT COLLATE NOCASE,
    ZhangHuYuE TEXT, IsCheckOuted TEXT, ReturnReceipt TEXT COLLATE NOCASE);
CREATE TABLE FeeSumTable_PRI_Return (ReceiptNo TEXT COLLATE NOCASE, SumFee TEXT, UCase TEXT,
    JiaoFeiFangShi TEXT COLLATE NOCASE, OwnerCode TEXT COLLATE NOCASE, OwnerName TEXT COLLATE NOCASE,
    XiaoQuCode TEXT COLLATE NOCASE, DayTime TEXT, IsReturn TEXT, Operator TEXT COLLATE NOCASE, Fang TEXT COLLATE NOCASE,
    ZhangHuYuE TEXT, IsCheckOuted TEXT, ReturnReceipt TEXT COLLATE NOCASE);

-- 业主资金帐户 (Balance: + deposit, - payment) and last meter readings
CREATE TABLE Owner_Account (ID TEXT COLLATE NOCASE PRIMARY KEY, Code TEXT COLLATE NOCASE, Balance DOUBLE, UCase TEXT,
    DayTime TEXT, JiaoKuanRen TEXT COLLATE NOCASE, ShouKuanRen TEXT COLLATE NOCASE, Description TEXT COLLATE NOCASE,
    JiaoKuanFangShi TEXT COLLATE NOCASE, IsJiaoKuan TEXT, IsJieZhang TEXT);
CREATE TABLE Owner_LastReading (OwnerID TEXT COLLATE NOCASE, FeeCode TEXT COLLATE NOCASE, Reading DOUBLE,
    PRIMARY KEY (OwnerID, FeeCode));

-- 操作员结帐单
CREATE TABLE OperatorJieZhang (ReceiptNo TEXT COLLATE NOCASE PRIMARY KEY, Operator TEXT COLLATE NOCASE,
    OperatorCode TEXT COLLATE NOCASE, DayTime TEXT, YuChunJinE TEXT, TuiFeiJinE TEXT, XianJinJinE TEXT, ShiShouJinE TEXT,
    FeiYongYouXiaoShu TEXT, FeiYongZhuoFeiShu TEXT, ZhiJinYuChunShu TEXT, ZhiJinTuiFeiShu TEXT, TuiKuanJinE TEXT);
-- The settlement is written with a bare date and searched with "daytime between #d 00:00:00# and ...":
-- a bare date gets the midnight that Jet gave it.
CREATE TRIGGER TR_OperatorJieZhang_Day AFTER INSERT ON OperatorJieZhang
WHEN NEW.DayTime GLOB '[0-9][0-9][0-9][0-9]-[0-9][0-9]-[0-9][0-9]'
BEGIN
    UPDATE OperatorJieZhang SET DayTime = NEW.DayTime || ' 00:00:00' WHERE rowid = NEW.rowid;
END;

-- Work tables of the statistic jobs (the spelling "Statistc" is the code's)
CREATE TABLE def_FeeItem_Statistc_Result (XiaoQuCode TEXT COLLATE NOCASE, ZhuangCode TEXT COLLATE NOCASE,
    DanYuanCode TEXT COLLATE NOCASE, FeeItemCode TEXT COLLATE NOCASE, [Year] TEXT COLLATE NOCASE,
    [Month] TEXT COLLATE NOCASE, YingJiao DOUBLE, ShiJiao DOUBLE, WeiJiao DOUBLE, JiaoFeiLv DOUBLE);
CREATE TABLE def_LowFee_Statistc_Result (XiaoQuCode TEXT COLLATE NOCASE, ZhuangCode TEXT COLLATE NOCASE,
    CellCode TEXT COLLATE NOCASE, FloorCode TEXT COLLATE NOCASE, OwnerCode TEXT COLLATE NOCASE,
    RoomCode TEXT COLLATE NOCASE, Name TEXT COLLATE NOCASE, LowFeeJinE DOUBLE, LostJinE DOUBLE,
    Zhuang TEXT COLLATE NOCASE, Cell TEXT COLLATE NOCASE, Floor TEXT COLLATE NOCASE);

-- Tables that only 系统数据初始化 empties (their modules are not in this program).
CREATE TABLE GongPai (ID INTEGER PRIMARY KEY);
CREATE TABLE InDepot (ID INTEGER PRIMARY KEY);
CREATE TABLE InDepotMX (ID INTEGER PRIMARY KEY);
CREATE TABLE KaoQin_Info (ID INTEGER PRIMARY KEY);
CREATE TABLE PersonnelManage (ID INTEGER PRIMARY KEY);
CREATE TABLE RenShi_Change (ID INTEGER PRIMARY KEY);
CREATE TABLE XingZheng_FaKuanDan (ID INTEGER PRIMARY KEY);
CREATE TABLE XingZheng_PaiGongDan (ID INTEGER PRIMARY KEY);
CREATE TABLE XingZheng_ShouFei (ID INTEGER PRIMARY KEY);

-- The administrator: UID admin, password admin, level 5 = UserPopedomEnum.SystemUser (系统用户: assigns levels, kept out of FrmUser's list).
INSERT INTO Operator (UID, UNM, PWD, Pope, Dept, Other) VALUES ('admin', '系统管理员', '006B006C006800610064', 5, '00', '');

-- No screen creates estates or fee types: one estate for the first start to choose, and the fee types the screens filter on.
INSERT INTO XiaoQu_InfoTable (Code, Caption, Manager) VALUES ('0000', '默认小区', '');
INSERT INTO FeeType (Code, Caption) VALUES ('01', '物业管理费');
INSERT INTO FeeType (Code, Caption) VALUES ('02', '计量类费用');
INSERT INTO FeeType (Code, Caption) VALUES ('03', '其他费用');
INSERT INTO FeeType (Code, Caption) VALUES ('04', '公摊费用');
INSERT INTO FeeType (Code, Caption) VALUES ('05', '其他临时费用');
