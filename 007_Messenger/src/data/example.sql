-- Example content for a first run (README): the user zhang (password 123), two unread
-- messages, a notice, a document due in two days, and the captions of the three lists.
USE messenger;
INSERT INTO tzMuserinfo (F01, F02, F03, F04, F05, F06, F08) VALUES ('zhang', '张三', '123', '工程师', '技术部', 'R1', '0');
INSERT INTO tzMsystem (F30, F38) VALUES ('示例公司', 0);
INSERT INTO tzPshort (F01, F02, F03, F04, F05, F06, F07, F08, D1, FJB) VALUES
  ('M001', '周会通知', '张三', '0', '李四', '周五下午三点开周会。', '1', '1', NOW(), ''),
  ('M002', '图纸审核', '张三', '1', '王五', '请审核附件中的图纸。', '1', '2', NOW(), 'A.dwg');
INSERT INTO tzPnews (LEUSER, F01, F02, F03, F07, D1) VALUES ('admin', '放假通知', '办公室', '元旦放假一天。', 0, CURDATE());
INSERT INTO tzFilez3 (LEUSER, F01, F02, F03, F04, F05, F06, F07, F08, F10, F11, F12, F13) VALUES
  ('admin', 'W-001', '采购合同', '合同', '李四', '普通', '请在期限内办理采购合同。', '技术部', '张三', '0-待办', 1, 3, CURDATE() + INTERVAL 2 DAY);
INSERT INTO tzMtablej (F01, F02, F11, F16, F20) VALUES
  ('tzPshort', 'F05', '发送人', '1', 80), ('tzPshort', 'F02', '主题', '1', 160), ('tzPshort', 'F04', '类型', '1', 40),
  ('tzPshort', 'D1', '时间', '1', 130), ('tzPshort', 'F01', '编号', '1', 60), ('tzPshort', 'FJB', '附件', '1', 40),
  ('tzPshort', 'F08', '级别', '1', 40),
  ('tzPnews', 'F01', '标题', '1', 200), ('tzPnews', 'F02', '发布部门', '1', 100), ('tzPnews', 'D1', '日期', '1', 100),
  ('tzFilez3', 'F01', '文件编号', '1', 80), ('tzFilez3', 'F02', '文件名称', '1', 140), ('tzFilez3', 'F03', '类别', '1', 60),
  ('tzFilez3', 'F04', '拟稿人', '1', 60), ('tzFilez3', 'F05', '密级', '1', 50), ('tzFilez3', 'F07', '部门', '1', 70),
  ('tzFilez3', 'F13', '办理期限', '1', 90);
-- Folders of the automatic upload (a task's category is a folder FID): the project P01 (F02 K0,
-- not a category) and, open to the role R1, C01 stored in the database and numbered by the rule
-- F16, C02 moved to the share folder F17 and numbered by the tzFidsetup segments, C03 uploaded to
-- the FTP server F22 of tzMftp.
INSERT INTO tzFolder (FID, F01, F02, F16, F17, F22) VALUES ('P01', '技术资料', 'K0', NULL, NULL, NULL),
  ('C01', '图纸', 'P01', 'TZ-$GETID(3)', NULL, NULL), ('C02', '合同', 'P01', NULL, '/tmp/messenger-share', NULL),
  ('C03', '照片', 'P01', NULL, NULL, 'FTP1');
INSERT INTO tzFolderz1 (F01, F02, F08) VALUES ('P01', 'R1', 1), ('C01', 'R1', 1), ('C02', 'R1', 1), ('C03', 'R1', 1);
INSERT INTO tzMftp (FID, F01, F02, F03, F04) VALUES ('FTP1', '127.0.0.1', '2121', 'ftpuser', 'ftppass');
INSERT INTO tzFidsetup (FID, F01, F02, F03, F04, F05) VALUES ('C02', 1, 2, '3', 'HT', '_'), ('C02', 3, 6, '2', '1', '');
