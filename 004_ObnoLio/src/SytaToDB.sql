CREATE TABLE App_SoftSetting(Cf_ID INTEGER PRIMARY KEY AUTOINCREMENT, Cf_Name TEXT, Cf_Value1 TEXT, Cf_Value2 TEXT, Cf_Value3 TEXT, Cf_Value4 TEXT, Cf_Value5 TEXT);
CREATE TABLE App_Language(Language_ID INTEGER PRIMARY KEY, Language_TH TEXT, Language_EN TEXT);
CREATE TABLE App_Administrator(Admin_ID INTEGER PRIMARY KEY AUTOINCREMENT, Admin_Name BLOB, Admin_Password BLOB, Admin_Privilege BLOB, Admin_Viewer BLOB);
CREATE TABLE ALL_Registration(Reg_id TEXT PRIMARY KEY, Reg_Activate TEXT);
CREATE TABLE ALL_LogData(Log_ID INTEGER PRIMARY KEY AUTOINCREMENT, Log_User TEXT, Log_Date DATETIME, Log_Action INT DEFAULT 0, Log_Action_Expand TEXT);
CREATE TABLE App_ImportSetting(txt_id INTEGER PRIMARY KEY AUTOINCREMENT, txt_Name TEXT, txt_FileType TEXT, txt_No01_P TEXT, txt_No01_C TEXT, txt_No02_P TEXT, txt_No02_C TEXT, txt_No03_P TEXT, txt_No03_C TEXT, txt_No04_P TEXT, txt_No04_C TEXT, txt_No05_P TEXT, txt_No05_C TEXT, txt_No06_P TEXT, txt_No06_C TEXT, txt_No07_P TEXT, txt_No07_C TEXT, txt_No08_P TEXT, txt_No08_C TEXT, txt_No09_P TEXT, txt_No09_C TEXT, txt_No10_P TEXT, txt_No10_C TEXT, txt_No11_P TEXT, txt_No11_C TEXT, txt_No12_P TEXT, txt_No12_C TEXT, txt_No13_P TEXT, txt_No13_C TEXT, txt_No14_P TEXT, txt_No14_C TEXT, txt_No15_P TEXT, txt_No15_C TEXT, txt_No16_P TEXT, txt_No16_C TEXT, txt_No17_P TEXT, txt_No17_C TEXT, txt_No18_P TEXT, txt_No18_C TEXT, txt_No19_P TEXT, txt_No19_C TEXT, txt_No20_P TEXT, txt_No20_C TEXT);
CREATE TABLE ALL_ImportSetting(Import_Key TEXT PRIMARY KEY, Import_Path TEXT, Import_Pos1 INT DEFAULT 0, Import_Pos2 INT DEFAULT 0, Import_Pos3 INT DEFAULT 0, Import_Pos4 INT DEFAULT 0, Import_Pos5 INT DEFAULT 0, Import_Num1 INT DEFAULT 0, Import_Num2 INT DEFAULT 0, Import_Num3 INT DEFAULT 0, Import_Num4 INT DEFAULT 0, Import_Num5 INT DEFAULT 0);
CREATE TABLE ALL_Company(Company_ID INTEGER PRIMARY KEY AUTOINCREMENT, Company_Name TEXT, Company_Address TEXT, Company_Name_EN TEXT, Company_Address_EN TEXT, Company_tel TEXT, Company_Fax TEXT, Company_Email TEXT, Company_Website TEXT, Company_Logo BLOB, Company_Bank_Acc_Name TEXT, Company_Bank_Acc_Bank TEXT, Company_Bank_Acc_Local TEXT, Company_Bank_Acc_Type TEXT, Company_Bank_Acc_No TEXT);
CREATE TABLE ALL_Department(Depart_ID INTEGER PRIMARY KEY AUTOINCREMENT, Depart_Name TEXT, Company_ID INT DEFAULT 0, Depart_Parent INT DEFAULT 0);
CREATE TABLE ALL_Group(Grp_ID INTEGER PRIMARY KEY AUTOINCREMENT, Grp_Name TEXT, Depart_ID INT DEFAULT 0, Grp_Day_1_1 TEXT, Grp_Day_1_2 TEXT, Grp_Day_1_3 TEXT, Grp_Day_2_1 TEXT, Grp_Day_2_2 TEXT, Grp_Day_2_3 TEXT, Grp_Day_3_1 TEXT, Grp_Day_3_2 TEXT, Grp_Day_3_3 TEXT, Grp_Day_4_1 TEXT, Grp_Day_4_2 TEXT, Grp_Day_4_3 TEXT, Grp_Day_5_1 TEXT, Grp_Day_5_2 TEXT, Grp_Day_5_3 TEXT, Grp_Day_6_1 TEXT, Grp_Day_6_2 TEXT, Grp_Day_6_3 TEXT, Grp_Day_7_1 TEXT, Grp_Day_7_2 TEXT, Grp_Day_7_3 TEXT, Grp_Holiday_1 TEXT, Grp_Holiday_2 TEXT, Grp_Holiday_3 TEXT, Grp_Holiday_4 TEXT, Grp_Holiday_5 TEXT, Grp_Holiday_6 TEXT, Grp_Holiday_7 TEXT, Grp_Holiday_1_2 TEXT, Grp_Holiday_2_2 TEXT, Grp_Holiday_3_2 TEXT, Grp_Holiday_4_2 TEXT, Grp_Holiday_5_2 TEXT, Grp_Holiday_6_2 TEXT, Grp_Holiday_7_2 TEXT);
CREATE TABLE ALL_Employee(Emp_ID INTEGER PRIMARY KEY AUTOINCREMENT, Emp_McId INT DEFAULT 0, Emp_SN TEXT, Emp_Name TEXT, Emp_Name_EN TEXT, Emp_Position TEXT, Emp_Department INT DEFAULT 0, Emp_Company INT DEFAULT 0, Emp_Work_Type INT DEFAULT 0, Emp_ShowName TEXT, Emp_Password TEXT, Emp_Privilege INT DEFAULT 0, Emp_CardID INT DEFAULT 0, Emp_Group INT DEFAULT 0, Emp_TimeZone TEXT, Emp_Pin2 INT DEFAULT 0, Emp_EnableRename BIT DEFAULT 0, Emp_Enable BIT DEFAULT 0, Emp_Cal_Late BIT DEFAULT 0, Emp_Cal_Early BIT DEFAULT 0, Emp_Cal_OT BIT DEFAULT 0, Emp_Cin BIT DEFAULT 0, Emp_Cout BIT DEFAULT 0, Emp_Cal_Holiday BIT DEFAULT 0, Emp_Cal_RealDay BIT DEFAULT 0, Emp_TimeRule TEXT);
CREATE TABLE ALL_EmployeeResume(Emp_ID INTEGER PRIMARY KEY, Emp_ID_Card TEXT, Emp_Tax_Card TEXT, Emp_Address_Live TEXT, Emp_Address_Card TEXT, Emp_Tel TEXT, Emp_Email TEXT, Emp_Startjob DATETIME, Emp_Turnpro DATETIME, Emp_Birthday DATETIME, Emp_Age TEXT, Emp_Gender TEXT, Emp_Marry TEXT, Emp_Child TEXT, Emp_Height TEXT, Emp_Weight TEXT, Emp_Nationality TEXT, Emp_Religion TEXT, Emp_Military TEXT, Emp_University TEXT, Emp_Degree TEXT, Emp_Faculty TEXT, Emp_Major TEXT, Emp_GPA TEXT, Emp_Graduate TEXT, Emp_University2 TEXT, Emp_Degree2 TEXT, Emp_Faculty2 TEXT, Emp_Major2 TEXT, Emp_GPA2 TEXT, Emp_Graduate2 TEXT, Emp_Training TEXT, Emp_Driverlicence_Car BIT DEFAULT 0, Emp_Driverlicence_Moc BIT DEFAULT 0, Emp_Driver_Car BIT DEFAULT 0, Emp_Driver_Moc BIT DEFAULT 0, Emp_Owncar_Car BIT DEFAULT 0, Emp_Owncar_Moc BIT DEFAULT 0, Emp_Specialjob TEXT, Emp_Language TEXT, Emp_blob BLOB);
CREATE TABLE ALL_EmployeeBookBanks(Emp_ID INTEGER PRIMARY KEY, Emp_Bank_Acc_Name TEXT, Emp_Bank_Acc_Bank TEXT, Emp_Bank_Acc_Local TEXT, Emp_Bank_Acc_Type TEXT, Emp_Bank_Acc_No TEXT);
CREATE TABLE ALL_EmployeeIncome(Emp_No INTEGER PRIMARY KEY AUTOINCREMENT, Emp_ID INT DEFAULT 0, Emp_DateBegin DATETIME, Emp_DateEnd DATETIME, Emp_Salary DOUBLE DEFAULT 0, Emp_OT_Hr10 DOUBLE DEFAULT 0, Emp_OT_Hr15 DOUBLE DEFAULT 0, Emp_OT_Hr20 DOUBLE DEFAULT 0, Emp_OT_Hr25 DOUBLE DEFAULT 0, Emp_OT_Hr30 DOUBLE DEFAULT 0, Emp_OT_Hr35 DOUBLE DEFAULT 0, Emp_AbsentDec DOUBLE DEFAULT 0, Emp_Cal_Select BIT DEFAULT 0, Emp_Cal_Sos BIT DEFAULT 0, Emp_Sos_Base BIT DEFAULT 0, Emp_Hr_Div BIT DEFAULT 0, Emp_LE_Type INT DEFAULT 0, Emp_LE_Value DOUBLE DEFAULT 0, Emp_Work_Type TEXT, Emp_Enable BIT DEFAULT 0);
CREATE TABLE ALL_EmployeeSpecialFix(SpecialFix_ID INTEGER PRIMARY KEY AUTOINCREMENT, Emp_ID INT DEFAULT 0, SpecialFix_Topic TEXT, SpecialFix_Value DOUBLE DEFAULT 0, SpecialFix_Type INT DEFAULT 0, SpecialFix_Sos BIT DEFAULT 0, SpecialFix_Enable BIT DEFAULT 0);
CREATE TABLE ALL_EmployeeTemp(ObjEmp_ID INTEGER PRIMARY KEY AUTOINCREMENT, ObjEmp_Emp_ID INT DEFAULT 0, ObjEmp_Data BLOB, ObjEmp_BackupNo INT DEFAULT 0, ObjEmp_Type TEXT, ObjEmp_Privilige INT DEFAULT 0, ObjEmp_Password TEXT);
CREATE TABLE ALL_EmployeeTimezone(EmpTz_id INTEGER PRIMARY KEY AUTOINCREMENT, EmpTz_Emp INT DEFAULT 0, EmpTz_DeviceID INT DEFAULT 0, EmpTz_Group INT DEFAULT 0, EmpTz_TZstr TEXT);
CREATE TABLE ALL_EmployeeWorkTableFix(EmpWork_ID INTEGER PRIMARY KEY AUTOINCREMENT, EmpWork_EmpID INT DEFAULT 0, EmpWork_WorkID INT DEFAULT 0);
CREATE TABLE ALL_EmployeeWorkTableVar(EmpWork_ID INTEGER PRIMARY KEY AUTOINCREMENT, EmpWork_EmpID INT DEFAULT 0, EmpWork_Date DATETIME, EmpWork_DayIDstr TEXT);
CREATE TABLE ALL_EmployeeLeave(Leave_ID INTEGER PRIMARY KEY AUTOINCREMENT, Leave_EmpID INT DEFAULT 0, Leave_DateStart DATETIME, Leave_DateStop DATETIME, Leave_TimeStart DATETIME, Leave_TimeStop DATETIME, Leave_DayCount DOUBLE DEFAULT 0, Leave_HrDayCount DOUBLE DEFAULT 0, Leave_HrAllCount DOUBLE DEFAULT 0, Leave_Type INT DEFAULT 0, Leave_NameID INT DEFAULT 0);
CREATE TABLE ALL_EmployeeLeaveLimit(LV_ID INTEGER PRIMARY KEY AUTOINCREMENT, LV_EmpID INT DEFAULT 0, LV_Year INT DEFAULT 0, LV_01 DOUBLE DEFAULT 0, LV_02 DOUBLE DEFAULT 0, LV_03 DOUBLE DEFAULT 0, LV_04 DOUBLE DEFAULT 0, LV_05 DOUBLE DEFAULT 0, LV_06 DOUBLE DEFAULT 0, LV_07 DOUBLE DEFAULT 0, LV_08 DOUBLE DEFAULT 0, LV_09 DOUBLE DEFAULT 0, LV_10 DOUBLE DEFAULT 0, LV_11 DOUBLE DEFAULT 0, LV_12 DOUBLE DEFAULT 0, LV_13 DOUBLE DEFAULT 0, LV_14 DOUBLE DEFAULT 0, LV_15 DOUBLE DEFAULT 0, LV_16 DOUBLE DEFAULT 0, LV_17 DOUBLE DEFAULT 0, LV_18 DOUBLE DEFAULT 0, LV_19 DOUBLE DEFAULT 0, LV_20 DOUBLE DEFAULT 0);
CREATE TABLE ALL_LeaveName(Leave_ID INTEGER PRIMARY KEY AUTOINCREMENT, Leave_Name TEXT, Leave_IncDec BIT DEFAULT 0);
CREATE TABLE ALL_Holiday(Holiday_ID INTEGER PRIMARY KEY AUTOINCREMENT, Holiday_Name TEXT, Holiday_DateBegin DATETIME, Holiday_DateEnd DATETIME, Holiday_Count INT DEFAULT 0);
CREATE TABLE ALL_ExportOption(Export_ID INTEGER PRIMARY KEY AUTOINCREMENT, Export_Name TEXT, Export_Type TEXT, Export_Destination TEXT, Export_Culture TEXT, Export_OpenAfterExport BIT DEFAULT 0, Export_CaptionShow BIT DEFAULT 0, Export_TableID INT DEFAULT 0, Export_DosType BIT DEFAULT 0, Export_ExtFunction TEXT, Export_Encoding TEXT);
CREATE TABLE ALL_Export(Export_ID INTEGER PRIMARY KEY AUTOINCREMENT, Export_SN INT DEFAULT 0, Export_CaptionID INT DEFAULT 0, Export_CaptionText TEXT, Export_CaptionOrder INT DEFAULT 0, Export_Length INT DEFAULT 0, Export_Alignment TEXT, Export_TextPrefix TEXT, Export_TextSuffix TEXT, Export_SepPrefix TEXT, Export_SepSuffix TEXT, Export_TextStyle TEXT, Export_TextFormat TEXT, Export_BlankFill TEXT, Export_Replace TEXT, Export_FieldName TEXT);
CREATE TABLE ATT_InOut(AttID INTEGER PRIMARY KEY AUTOINCREMENT, Emp_ID TEXT, Emp_InOut DATETIME, Emp_dwVerifyMode INT DEFAULT 0, Emp_dwInOutMode INT DEFAULT 0, Emp_Device INT DEFAULT 0, Emp_Admin INT DEFAULT 0, Emp_AdminEvent TEXT);
CREATE TABLE ATT_TimeTable(TA_ID INTEGER PRIMARY KEY AUTOINCREMENT, TA_Name TEXT, TA1 TEXT, TA2 TEXT, TA1_ON TEXT, TA1_OFF TEXT, TA2_ON TEXT, TA2_OFF TEXT, TA12_CIN BIT DEFAULT 0, TA12_COUT BIT DEFAULT 0, TA12_COUNT DOUBLE DEFAULT 0, TA12_COUNT_Day DOUBLE DEFAULT 0, TA12_TARGET INT DEFAULT 0, TA12_TARGET_H INT DEFAULT 0, TA12_TARGET_DF INT DEFAULT 0, TA12_SPECIAL INT DEFAULT 0, TA12_Break DOUBLE DEFAULT 0, TA12_Late DOUBLE DEFAULT 0, TA12_Early DOUBLE DEFAULT 0, TA12_UseIO BIT DEFAULT 0, TA12_AddDay DOUBLE DEFAULT 0, TA12_Command TEXT);
CREATE TABLE ATT_DayTable(Day_ID INTEGER PRIMARY KEY AUTOINCREMENT, Day_Name TEXT, Day_Time1 INT DEFAULT 0, Day_Time2 INT DEFAULT 0, Day_Time3 INT DEFAULT 0, Day_Time4 INT DEFAULT 0, Day_Time5 INT DEFAULT 0, Day_Time6 INT DEFAULT 0, Day_Time7 INT DEFAULT 0, Day_Time8 INT DEFAULT 0, Day_ForeColor DOUBLE DEFAULT 0, Day_BackColor DOUBLE DEFAULT 0, Day_Function INT DEFAULT 0, Day_AutoShift TEXT, Day_MinuteShift INT DEFAULT 0);
CREATE TABLE ATT_WorkTable(Work_ID INTEGER PRIMARY KEY AUTOINCREMENT, Work_Name TEXT, Work_DateBegin DATETIME, Work_DateEnd DATETIME, Work_Style INT DEFAULT 0, Work_DayID INT DEFAULT 0, Work_LateRule TEXT, Work_EarlyRule TEXT, Work_OTRule TEXT, Work_WeekIDFlag TEXT, Work_ForeColor DOUBLE DEFAULT 0, Work_BackColor DOUBLE DEFAULT 0);
CREATE TABLE ATT_WeekTable(Week_ID INTEGER PRIMARY KEY AUTOINCREMENT, Work_ID INT DEFAULT 0, Week_Monday TEXT, Week_Tuesday TEXT, Week_Wendesday TEXT, Week_Thursday TEXT, Week_Friday TEXT, Week_Saturday TEXT, Week_Sunday TEXT);
CREATE TABLE ATT_ScheduleTemplate(Schedule_ID INTEGER PRIMARY KEY AUTOINCREMENT, Schedule_WorkID INT DEFAULT 0, Schedule_Date DATETIME, Schedule_DayIDstr TEXT);
CREATE TABLE ATT_TimeRule(TimeRule_ID INTEGER PRIMARY KEY AUTOINCREMENT, TimeRule_Name TEXT, TimeRule_RoundRule INT DEFAULT 0, TimeRule_RoundUpDown INT DEFAULT 0, TimeRule_DivideValue DOUBLE DEFAULT 0, TimeRule_UpDownSplit DOUBLE DEFAULT 0);
CREATE TABLE ATT_TimeRuleStep(Tr_id INTEGER PRIMARY KEY AUTOINCREMENT, Tr_RuleID INT DEFAULT 0, Tr_Start DOUBLE DEFAULT 0, Tr_Stop DOUBLE DEFAULT 0, Tr_Count DOUBLE DEFAULT 0);
CREATE TABLE ATT_Header_ShiftTable(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_ShiftDaily(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_ShiftSum(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_AttLog(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_AttLogDay(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_AttLogSumHour(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Unit TEXT);
CREATE TABLE ATT_Header_WeekTable(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT);
CREATE TABLE ATT_Header_LeaveLimit(HeaderShift_ID INTEGER PRIMARY KEY AUTOINCREMENT, HeaderShift_Name TEXT, HeaderShift_Status BIT DEFAULT 0, HeaderShift_Order INT DEFAULT 0, HeaderShift_Width INT DEFAULT 0, HeaderShift_Format TEXT, HeaderShift_Alignment TEXT, HeaderShift_Field TEXT, HeaderShift_Type TEXT, HeaderShift_Deduct BIT DEFAULT 0);
CREATE TABLE Device_Series(Device_ID INTEGER PRIMARY KEY AUTOINCREMENT, Device_Name TEXT, Device_Series TEXT, Device_Picture BLOB, Device_TZ BIT DEFAULT 0, Device_Bell BIT DEFAULT 0, Device_Ver TEXT);
CREATE TABLE Device_Connection(Device_ID INTEGER PRIMARY KEY AUTOINCREMENT, Device_SN TEXT, Device_Name TEXT, Device_Series INT DEFAULT 0, Device_IP TEXT, Device_Port TEXT, Device_Baudrate TEXT, Device_Comkey TEXT, Device_ConnectType TEXT, Device_BellTime INT DEFAULT 0, Device_BellPoint TEXT);
CREATE TABLE Device_TimeZone(TZ_ID INTEGER PRIMARY KEY, TZ_Name TEXT, TZ_Monday TEXT, TZ_Tuesday TEXT, TZ_Wendesday TEXT, TZ_Thursday TEXT, TZ_Friday TEXT, TZ_Saturday TEXT, TZ_Sunday TEXT);
CREATE TABLE Device_GroupTimeZone(Gz_ID INTEGER PRIMARY KEY, Gz_Name TEXT, Gz_TzStr TEXT);
CREATE TABLE Device_GroupCombination(Combine_ID INTEGER PRIMARY KEY, Combine_Name TEXT, Combine_Group TEXT);
INSERT INTO App_SoftSetting(Cf_Name,Cf_Value1,Cf_Value2,Cf_Value3,Cf_Value4,Cf_Value5) VALUES ('Database_Version','db13','','','',''),
('Software_Language','en-US','','','',''),
('Software_ShortDate','dd/MM/yyyy','','','',''),
('Software_LongDate','dd MMMM yyyy','','','',''),
('Software_DateYear','en-US','','','',''),
('Color_Holiday','65535','0','','',''),
('Color_DayOff','12632256','0','','',''),
('Color_Leave','16776960','0','','',''),
('Color_Late','255','16777215','','',''),
('Color_Early','33023','0','','',''),
('Color_UnDefine','16777215','255','','',''),
('Transaction_TextExport','c:\','No','','',''),
('AutoConnect_Time','No','00:00/15:00','1000000','',''),
('AutoConnect_Export','No','0','','','');
INSERT INTO App_Administrator(Admin_ID,Admin_Name,Admin_Password,Admin_Privilege,Admin_Viewer) VALUES (1,X'0001000000FFFFFFFF010000000000000006010000000561646D696E0B',X'0001000000FFFFFFFF010000000000000006010000000561646D696E0B',X'0001000000FFFFFFFF01000000000000000F010000000001000001010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010101010B',X'0001000000FFFFFFFF0100000000000000110100000001000000060200000001300B');
INSERT INTO ALL_Registration(Reg_id,Reg_Activate) VALUES ('Reg_Server','');
INSERT INTO ALL_ImportSetting(Import_Key,Import_Path,Import_Pos1,Import_Pos2,Import_Num1,Import_Num2) VALUES ('Employee','Employee.txt',1,11,10,50);
INSERT INTO Device_Series(Device_ID,Device_Name,Device_Series,Device_TZ,Device_Bell,Device_Ver) VALUES (1,'CB series','CB',0,0,'BW'),
(2,'CZ series','CZ',1,0,'BW'),
(3,'FK series','FK',1,1,'BW');
INSERT INTO Device_GroupTimeZone(Gz_ID,Gz_Name,Gz_TzStr) VALUES (1,'Group 1','0:0:0'),
(2,'Group 2','0:0:0'),
(3,'Group 3','0:0:0'),
(4,'Group 4','0:0:0'),
(5,'Group 5','0:0:0'),
(6,'Group 6','0:0:0');
INSERT INTO Device_GroupCombination(Combine_ID,Combine_Name,Combine_Group) VALUES (1,'Combination 1','00000'),
(2,'Combination 2','00000'),
(3,'Combination 3','00000'),
(4,'Combination 4','00000'),
(5,'Combination 5','00000'),
(6,'Combination 6','00000'),
(7,'Combination 7','00000'),
(8,'Combination 8','00000'),
(9,'Combination 9','00000'),
(10,'Combination 10','00000');
INSERT INTO ATT_Header_ShiftTable(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type,HeaderShift_Unit) VALUES (1,'Date',1,1,80,'dd/MM/yyyy','32','Shift_Date','Date',''),
(2,'User SN',1,2,80,'','16','Shift_Emp_SN','Text',''),
(3,'Name',1,3,150,'','16','Shift_Emp_Name','Text',''),
(4,'Time in',1,4,60,'HH:mm','32','Shift_Cin','Date',''),
(5,'Time out',1,5,60,'HH:mm','32','Shift_Cout','Date',''),
(6,'Type',1,6,60,'','32','Shift_Type','Text',''),
(7,'Time work',1,7,50,'HH:mm','32','Shift_Normal','Number',''),
(8,'Real time',1,8,50,'HH:mm','32','Shift_Real','Number',''),
(9,'Day work',1,9,50,'0.00','32','Shift_NormalDay','Number',''),
(10,'Real day',1,10,50,'0.00','32','Shift_RealDay','Number',''),
(11,'Late',1,11,50,'0','32','Shift_Late','Number',''),
(12,'Early',1,12,50,'0','32','Shift_Early','Number',''),
(13,'Reasons',1,13,150,'','16','Shift_Reasons','Text','');
INSERT INTO ATT_Header_ShiftDaily(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type,HeaderShift_Unit) VALUES (1,'User SN',1,1,80,'','16','Emp_No','Text',''),
(2,'Name',1,2,150,'','16','Name','Text',''),
(3,'Date',1,3,80,'dd/MM/yyyy','32','WDate','Date',''),
(4,'Time work',1,4,50,'HH:mm','32','Normal','Number',''),
(5,'Real time',1,5,50,'HH:mm','32','Actual','Number',''),
(6,'IN 1',1,6,50,'HH:mm','32','TP_In1','Date',''),
(7,'OUT 1',1,7,50,'HH:mm','32','TP_Out1','Date',''),
(8,'IN 2',1,8,50,'HH:mm','32','TP_In2','Date',''),
(9,'OUT 2',1,9,50,'HH:mm','32','TP_Out2','Date',''),
(10,'IN 3',1,10,50,'HH:mm','32','TP_In3','Date',''),
(11,'OUT 3',1,11,50,'HH:mm','32','TP_Out3','Date',''),
(12,'IN 4',1,12,50,'HH:mm','32','TP_In4','Date',''),
(13,'OUT 4',1,13,50,'HH:mm','32','TP_Out4','Date',''),
(14,'Late',1,14,50,'HH:mm','32','Late','Number',''),
(15,'Early',1,15,50,'HH:mm','32','Early','Number',''),
(16,'OT 1.0',1,16,50,'HH:mm','32','OT10','Number',''),
(17,'OT 1.5',1,17,50,'HH:mm','32','OT15','Number',''),
(18,'OT 2.0',1,18,50,'HH:mm','32','OT20','Number',''),
(19,'Leave -',1,19,50,'HH:mm','32','Leave_Dec','Number',''),
(20,'Absent',1,20,50,'0','32','Absent','Number',''),
(21,'Day off',1,21,50,'0','32','Dayoff','Number',''),
(22,'Reasons',1,22,150,'','16','Reasons','Text',''),
(23,'Day work',0,0,50,'0.00','32','NormalDay','Number',''),
(24,'Real day',0,0,50,'0.00','32','ActualDay','Number',''),
(25,'Leave +',0,0,50,'HH:mm','32','Leave_Inc','Number',''),
(26,'OT 2.5',0,0,50,'HH:mm','32','OT25','Number',''),
(27,'OT 3.0',0,0,50,'HH:mm','32','OT30','Number',''),
(28,'OT 3.5',0,0,50,'HH:mm','32','OT35','Number',''),
(29,'IN 5',0,0,50,'HH:mm','32','TP_In5','Date',''),
(30,'OUT 5',0,0,50,'HH:mm','32','TP_Out5','Date',''),
(31,'IN 6',0,0,50,'HH:mm','32','TP_In6','Date',''),
(32,'OUT 6',0,0,50,'HH:mm','32','TP_Out6','Date',''),
(33,'IN 7',0,0,50,'HH:mm','32','TP_In7','Date',''),
(34,'OUT 7',0,0,50,'HH:mm','32','TP_Out7','Date',''),
(35,'IN 8',0,0,50,'HH:mm','32','TP_In8','Date',''),
(36,'OUT 8',0,0,50,'HH:mm','32','TP_Out8','Date',''),
(37,'IN 9',0,0,50,'HH:mm','32','TP_In9','Date',''),
(38,'OUT 9',0,0,50,'HH:mm','32','TP_Out9','Date',''),
(39,'IN 10',0,0,50,'HH:mm','32','TP_In10','Date',''),
(40,'OUT 10',0,0,50,'HH:mm','32','TP_Out10','Date','');
INSERT INTO ATT_Header_ShiftSum(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type,HeaderShift_Unit) VALUES (1,'User SN',1,1,80,'','16','Emp_No','Text',''),
(2,'Name',1,2,150,'','16','Name','Text',''),
(3,'Time work',1,3,50,'HH:mm','32','Normal','Number',''),
(4,'Real time',1,4,50,'HH:mm','32','Actual','Number',''),
(5,'Day work',1,5,50,'0.00','32','NormalDay','Number',''),
(6,'Real day',1,6,50,'0.00','32','ActualDay','Number',''),
(7,'Absent',1,7,50,'0','32','Absent','Number',''),
(8,'Day off',1,8,50,'0','32','Dayoff','Number',''),
(9,'Late',1,9,50,'HH:mm','32','Late','Number',''),
(10,'Early',1,10,50,'HH:mm','32','Early','Number',''),
(11,'Leave +',1,11,50,'HH:mm','32','Leave_Inc','Number',''),
(12,'Leave -',1,12,50,'HH:mm','32','Leave_Dec','Number',''),
(13,'OT 1.0',1,13,50,'HH:mm','32','OT10','Number',''),
(14,'OT 1.5',1,14,50,'HH:mm','32','OT15','Number',''),
(15,'OT 2.0',1,15,50,'HH:mm','32','OT20','Number',''),
(16,'OT 2.5',0,0,50,'HH:mm','32','OT25','Number',''),
(17,'OT 3.0',0,0,50,'HH:mm','32','OT30','Number',''),
(18,'OT 3.5',0,0,50,'HH:mm','32','OT35','Number',''),
(19,'FN Day',0,0,25,'0.#','32','Loop_Day','Number',''),
(20,'FN Leave',0,0,25,'HH:mm','32','Loop_Leave','Number','');
INSERT INTO ATT_Header_AttLog(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type,HeaderShift_Unit) VALUES (1,'Id',1,1,60,'','32','IO_ID','Number',''),
(2,'Name',1,2,150,'','16','IO_Name','Text',''),
(3,'User SN',1,3,80,'','16','IO_SN','Text',''),
(4,'Date and time',1,4,130,'dd/MM/yyyy HH:mm:ss','32','IO_Log','Date',''),
(5,'Verify',1,5,60,'','32','IO_Verify','Text',''),
(6,'Type',1,6,60,'','32','IO_Type','Text',''),
(7,'Device name',1,7,100,'','16','IO_Device','Text',''),
(8,'Administrator',1,8,100,'Text','16','IO_Admin','Text',''),
(9,'Event',1,9,200,'Text','16','IO_AdminEvent','Text','');
INSERT INTO ATT_Header_WeekTable(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type) VALUES (1,'Id',1,1,40,'','32','Week_ID','Number'),
(2,'Monday',1,2,90,'','32','Week_Monday','Text'),
(3,'Tuesday',1,3,90,'','32','Week_Tuesday','Text'),
(4,'Wendesday',1,4,90,'','32','Week_Wendesday','Text'),
(5,'Thursday',1,5,90,'','32','Week_Thursday','Text'),
(6,'Friday',1,6,90,'','32','Week_Friday','Text'),
(7,'Saturday',1,7,90,'','32','Week_Saturday','Text'),
(8,'Sunday',1,8,90,'','32','Week_Sunday','Text');
INSERT INTO ATT_Header_LeaveLimit(HeaderShift_ID,HeaderShift_Name,HeaderShift_Status,HeaderShift_Order,HeaderShift_Width,HeaderShift_Format,HeaderShift_Alignment,HeaderShift_Field,HeaderShift_Type) VALUES (1,'Employee',1,1,80,'','16','LV_EmpID','Number'),
(2,'Year',1,2,50,'','32','LV_Year','Number'),
(3,'Leave 01',1,3,50,'dd0.00','32','LV_01','Number'),
(4,'Leave 02',1,4,50,'dd0.00','32','LV_02','Number'),
(5,'Leave 03',1,5,50,'dd0.00','32','LV_03','Number'),
(6,'Leave 04',0,0,50,'dd0.00','32','LV_04','Number'),
(7,'Leave 05',0,0,50,'dd0.00','32','LV_05','Number'),
(8,'Leave 06',0,0,50,'dd0.00','32','LV_06','Number'),
(9,'Leave 07',0,0,50,'dd0.00','32','LV_07','Number'),
(10,'Leave 08',0,0,50,'dd0.00','32','LV_08','Number'),
(11,'Leave 09',0,0,50,'dd0.00','32','LV_09','Number'),
(12,'Leave 10',0,0,50,'dd0.00','32','LV_10','Number'),
(13,'Leave 11',0,0,50,'dd0.00','32','LV_11','Number'),
(14,'Leave 12',0,0,50,'dd0.00','32','LV_12','Number'),
(15,'Leave 13',0,0,50,'dd0.00','32','LV_13','Number'),
(16,'Leave 14',0,0,50,'dd0.00','32','LV_14','Number'),
(17,'Leave 15',0,0,50,'dd0.00','32','LV_15','Number'),
(18,'Leave 16',0,0,50,'dd0.00','32','LV_16','Number'),
(19,'Leave 17',0,0,50,'dd0.00','32','LV_17','Number'),
(20,'Leave 18',0,0,50,'dd0.00','32','LV_18','Number'),
(21,'Leave 19',0,0,50,'dd0.00','32','LV_19','Number'),
(22,'Leave 20',0,0,50,'dd0.00','32','LV_20','Number');
