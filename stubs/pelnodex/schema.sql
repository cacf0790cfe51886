-- Stand-in for the EMR maker's framework database: the plainest tables the consent-form screens use.
-- Re-runnable: drops every table it makes, including the per-form tables emrf<code> / emrflog<code>.
SET SESSION group_concat_max_len = 1000000;
SET @t = (SELECT GROUP_CONCAT('`', table_name, '`') FROM information_schema.tables
          WHERE table_schema = DATABASE() AND table_name LIKE 'emrf%');
SET @s = IF(@t IS NULL, 'DO 0', CONCAT('DROP TABLE ', @t));
PREPARE st FROM @s;
EXECUTE st;
DEALLOCATE PREPARE st;
DROP TABLE IF EXISTS mrform, mrattr, mrattrsitem, mrso, wj, bh, codes, jinchal, userauth, emrchartforms, tabletload;

-- Forms; mrf_users = comma separated user IDs the form is open to (empty: everyone).
CREATE TABLE mrform (mrf_code VARCHAR(20) PRIMARY KEY, mrf_name VARCHAR(200), mrf_kind VARCHAR(50),
    mrf_etc3 VARCHAR(100), mrf_users TEXT, mrf_file LONGBLOB, mrf_xml LONGTEXT);
-- Cell attributes (a cell's Tag holds mrattr_code) and their items.
CREATE TABLE mrattr (mrattr_code VARCHAR(50) PRIMARY KEY, mrattr_name VARCHAR(100), mrattr_type VARCHAR(20));
CREATE TABLE mrattrsitem (mrai_auto INT AUTO_INCREMENT PRIMARY KEY, mrai_code VARCHAR(50), mrai_item VARCHAR(200),
    KEY (mrai_code));
-- Promise codes per form code and cell attribute.
CREATE TABLE mrso (mrso_auto INT AUTO_INCREMENT PRIMARY KEY, mrso_mrfcode VARCHAR(20), mrso_attrcode VARCHAR(50),
    mrso_code VARCHAR(50), mrso_text TEXT, KEY (mrso_mrfcode, mrso_attrcode));
-- Patients and visits (dates as yyyyMMdd).
CREATE TABLE wj (wj_chart VARCHAR(20) PRIMARY KEY, wj_suname VARCHAR(50), wj_jinchal VARCHAR(20), wj_sex VARCHAR(2),
    wj_birthday VARCHAR(8), wj_tel VARCHAR(30), wj_hptel VARCHAR(30), wj_saup VARCHAR(20), wj_weibgu VARCHAR(20));
CREATE TABLE bh (bh_auto INT AUTO_INCREMENT PRIMARY KEY, bh_chart VARCHAR(20), bh_ymd VARCHAR(8),
    bh_yuhyung VARCHAR(20), bh_jinchal VARCHAR(20), KEY (bh_chart, bh_ymd));
-- Code names by kind (유형, ...) and room names.
CREATE TABLE codes (cd_kind VARCHAR(20), cd_code VARCHAR(20), cd_name VARCHAR(100), PRIMARY KEY (cd_kind, cd_code));
CREATE TABLE jinchal (jc_code VARCHAR(20) PRIMARY KEY, jc_name VARCHAR(100));
-- User rights per menu: ua_i = may save (I), ua_d = may delete (D).
CREATE TABLE userauth (ua_user VARCHAR(50), ua_menu VARCHAR(100), ua_i TINYINT NOT NULL DEFAULT 0,
    ua_d TINYINT NOT NULL DEFAULT 0, PRIMARY KEY (ua_user, ua_menu));
-- Saved forms: one row per chart, date and form code; ecf_etc4 = '1' when complete.
CREATE TABLE emrchartforms (ecf_auto INT AUTO_INCREMENT PRIMARY KEY, ecf_chart VARCHAR(20), ecf_ymd VARCHAR(8),
    ecf_mrfcode VARCHAR(20), ecf_mrfname VARCHAR(200), ecf_yeonno INT, ecf_etc3 VARCHAR(100), ecf_etc4 VARCHAR(10),
    ecf_user VARCHAR(50), ecf_time TIMESTAMP DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP,
    KEY (ecf_chart, ecf_ymd, ecf_mrfcode));
-- Template of emrf<code> (pages of a saved form: emrf_dup = page, emrf_etc1 = yeonno, sheet file and xml on page 0,
-- GZip'd PNG per page) and emrflog<code> (emrf_etc2 = SAVE / DELETE).
CREATE TABLE emrform (emrf_auto INT AUTO_INCREMENT PRIMARY KEY, emrf_ecfauto INT, emrf_chart VARCHAR(20),
    emrf_ymd VARCHAR(8), emrf_dup INT, emrf_etc1 VARCHAR(20), emrf_etc2 VARCHAR(20), emrf_user VARCHAR(50),
    emrf_time TIMESTAMP DEFAULT CURRENT_TIMESTAMP, emrf_file LONGBLOB, emrf_xml LONGTEXT, emrf_image LONGBLOB,
    KEY (emrf_ecfauto));
-- Tablet link: requests to open a chart's form on a named computer.
CREATE TABLE tabletload (tl_auto INT AUTO_INCREMENT PRIMARY KEY, tl_computer VARCHAR(100), tl_chart VARCHAR(20),
    tl_mrfcode VARCHAR(20));

INSERT INTO codes VALUES ('유형', '1', '건강보험'), ('유형', '2', '의료급여'), ('유형', '3', '자동차보험'),
    ('유형', '4', '산재'), ('유형', '5', '일반');
