-- Sample data for the example launcher: one consent form (template sheet in the stand-in's sheet file format),
-- its cell attributes and promise codes, a patient with a visit, and the user 'doctor' (part 9) with save and
-- delete rights. Load after the schema: mysql nornevik < example/sample.sql
INSERT INTO mrform VALUES ('C001', '수술 동의서', '동의서', '', '', 'sheet\t6\t4\tSheet1\ncol\t0\t110\ncol\t1\t260\ncol\t2\t110\ncol\t3\t260\nrow\t0\t44\nrow\t3\t90\nrow\t4\t90\ncell\t0\t1\t-\t\tt\t수술 동의서\ncell\t1\t0\t1111\t\tt\t성명\ncell\t1\t1\t1111\tA_NAME\t-\t\ncell\t1\t2\t1111\t\tt\t차트번호\ncell\t1\t3\t1111\tA_CHART\t-\t\ncell\t2\t0\t1111\t\tt\t작성일\ncell\t2\t1\t1111\tA_YMD\t-\t\ncell\t2\t2\t1111\t\tt\t진료실\ncell\t2\t3\t1111\tA_ROOM\t-\t\ncell\t3\t0\t1111\t\tt\t설명\ncell\t3\t1\t1111\tA_PROMISE\t-\t\ncell\t4\t0\t1111\t\tt\t환자 서명\ncell\t4\t1\t1111\tA_SIGN\t-\t\n', '');
INSERT INTO mrattr VALUES ('A_NAME', 'suname', 'TEXT'), ('A_CHART', 'chart', 'TEXT'), ('A_YMD', 'ymd', 'TEXT'),
    ('A_ROOM', 'jinchal', 'TEXT'), ('A_PROMISE', '설명', 'TEXT'), ('A_SIGN', 'PATIENT_SIGN', 'IMAGE');
INSERT INTO mrattrsitem (mrai_code, mrai_item) VALUES ('A_PROMISE', '약속코드조회');
INSERT INTO mrso (mrso_mrfcode, mrso_attrcode, mrso_code, mrso_text) VALUES
    ('C001', 'A_PROMISE', 'P1', '수술의 목적과 방법을 설명 들었습니다.'), ('C001', 'A_PROMISE', 'P2', '마취의 위험을 설명 들었습니다.');
INSERT INTO wj VALUES ('00000001', '홍길동', '01', 'M', '19800101', '02-123-4567', '010-1234-5678', '', '');
INSERT INTO bh (bh_chart, bh_ymd, bh_yuhyung, bh_jinchal) VALUES ('00000001', '20260101', '1', '01');
INSERT INTO jinchal VALUES ('01', '내과');
INSERT INTO userauth VALUES ('doctor', '서식등록', 1, 1);
