-- Galvevo seed data: one centre with a bureau, one publication, two desks,
-- one edition, an editor who can log in (admin / admin) and a reporter
-- (priya / priya), the main window's baskets, today's stories and photos.
-- Load after schema.sql. Story and photo dates fall in the current news day
-- (04:00 to 04:00), so they show in today's baskets.

USE galvevo;
SET NAMES utf8mb4;
SET SESSION sql_mode = 'MSSQL,NO_BACKSLASH_ESCAPES';

-- Start of the news day, and a time n minutes ago but not before it.
SET @day = IF(HOUR(NOW()) < 4, CURDATE() - INTERVAL 1 DAY, CURDATE()) + INTERVAL 4 HOUR;
SET @t20  = GREATEST(NOW() - INTERVAL  20 MINUTE, @day + INTERVAL 11 MINUTE);
SET @t30  = GREATEST(NOW() - INTERVAL  30 MINUTE, @day + INTERVAL 10 MINUTE);
SET @t40  = GREATEST(NOW() - INTERVAL  40 MINUTE, @day + INTERVAL  9 MINUTE);
SET @t45  = GREATEST(NOW() - INTERVAL  45 MINUTE, @day + INTERVAL  8 MINUTE);
SET @t60  = GREATEST(NOW() - INTERVAL  60 MINUTE, @day + INTERVAL  7 MINUTE);
SET @t90  = GREATEST(NOW() - INTERVAL  90 MINUTE, @day + INTERVAL  6 MINUTE);
SET @t120 = GREATEST(NOW() - INTERVAL 120 MINUTE, @day + INTERVAL  5 MINUTE);
SET @t150 = GREATEST(NOW() - INTERVAL 150 MINUTE, @day + INTERVAL  4 MINUTE);
SET @t170 = GREATEST(NOW() - INTERVAL 170 MINUTE, @day + INTERVAL  3 MINUTE);
SET @t200 = GREATEST(NOW() - INTERVAL 200 MINUTE, @day + INTERVAL  2 MINUTE);
-- Picture folder of the day: MAIN_PATH\ddMMyy\NAME.
SET @pics = CONCAT('GALVEVO\CENTERSTORIES\', DATE_FORMAT(@day, '%d%m%y'), '\');

-- ---------------------------------------------------------------------------
-- Organisation. Codes are numeric text: the program often splices them unquoted.
-- ---------------------------------------------------------------------------
INSERT INTO centers (centercode, description, parentcentercode, isprintingcenter, storycount) VALUES
  ('1', 'Head Office', '0', 1, 6),
  ('2', 'North Bureau', '1', 0, 0);

INSERT INTO publication (id, publication, agencylanguages, desks, languagecode, magazine_workflow) VALUES
  ('1', 'Dainik Samachar', 'English', '1~2', '3', 'N');

-- description is the 5th column: desks.xml is read by position.
INSERT INTO desks (deskcode, centercode, publicationcode, deskincharge, description, default_desk) VALUES
  ('1', '1', '1', 'E001', 'City', 'Y'),
  ('2', '1', '1', 'E001', 'National', 'N');

INSERT INTO editions (description, centercode, publicationcode, defaultpagecode, editioncode, edshortname, edsupcode) VALUES
  ('City Edition', '1', '1', '1', '1', 'CTY', '1');
INSERT INTO pagecodes (pagecode, noofpages) VALUES ('1', 12);
INSERT INTO editionpages (editioncode, isdefault, pagecode) VALUES ('1', 'Y', '1');

-- 2: the picture-only stories that Page Assign (Frm_Pageassign_Tool) writes from a photo caption.
INSERT INTO language (languagecode, description, fontname, fontsize) VALUES
  ('1', 'English', 'DejaVu Sans', 12),
  ('2', 'Picture Caption', 'DejaVu Sans', 12),
  ('3', 'Hindi', 'Lohit Devanagari', 14);

-- centercode = agencycode: the photo preview finds an agency by centercode=sourcecode.
INSERT INTO agency (agencycode, centercode, description) VALUES
  ('1', '1', 'PTI'),
  ('2', '2', 'UNI');

INSERT INTO category (categorycode, description) VALUES
  ('1', 'National'), ('2', 'City'), ('3', 'Business'), ('4', 'Sports');
INSERT INTO subcategory (subcategorycode, categorycode, description) VALUES
  ('1', '2', 'Civic'), ('2', '4', 'Cricket');
-- storyinfo.category holds these names (the basket filter lists them).
INSERT INTO wirecategory (category) VALUES
  ('Business'), ('City'), ('National'), ('Sports');
INSERT INTO photocategory (description) VALUES ('News'), ('Sports');
INSERT INTO photographer (employeename) VALUES ('Ramesh Kumar');
INSERT INTO picturestatusinfo (nextstatus, prioryty) VALUES
  ('New', 1), ('Assigned', 2), ('Scanned', 3), ('Attached', 4);
INSERT INTO mediastatusinfo (nextstatus, prioryty) VALUES ('New', 1), ('Approved', 2);

-- ---------------------------------------------------------------------------
-- People and rights. Group 1 = desk in-charge, group 2 = reporter.
-- Passwords are plain text: the login compares them as typed.
-- ---------------------------------------------------------------------------
INSERT INTO employee (employeecode, usercode, password, firstname, middlename, lastname, displayname,
                      designationcode, deskcode, centercode, groupcode, publicationcode, mobile, email) VALUES
  ('E001', 'admin', 'admin', 'Anil', '', 'Mehta', 'Anil Mehta', '1', '1', '1', '1', '1', '', 'anil.mehta@example.com'),
  ('E002', 'priya', 'priya', 'Priya', '', 'Nair', 'Priya Nair', '2', '1', '1', '2', '1', '', 'priya.nair@example.com');

-- Buttons of the main window (assign, transfer, delete/reject, pending).
INSERT INTO employeepermission (employeecode, assign_permission, transfer_permission, delete_permission, pending_permission) VALUES
  ('1', 'Y', 'Y', 'Y', 'Y'),
  ('2', 'N', 'N', 'N', 'N');

-- Rights by code; criteria holds ~-separated desk or centre codes.
INSERT INTO userpermissions (employeecode, permissioncode, criteria) VALUES
  ('E001', 'Ee', ''),      -- change publication
  ('E001', 'Ss', ''),      -- centre stories
  ('E001', 'We', ''),      -- unlock page
  ('E001', 'Bv', '1~2'),   -- employees of these desks in the assign lists
  ('E001', 'Dg', '1~2'),   -- desks he assigns for
  ('E001', 'Br', '1~2'),   -- desk change
  ('E001', 'Wn', ''),
  ('E001', 'Mn', ''),
  ('E001', 'Wp', ''),      -- dictionary / Admin menu
  ('E001', 'Ft', ''),      -- editor tools
  ('E001', 'Eg', '1');     -- page preview centres

INSERT INTO quarkcomposingright (cperson, edutitle, edorsupcode, pageno) VALUES
  ('E001', 'City Edition', '1', '1');

-- Defaults read at login by employee code, then by group code.
INSERT INTO user_preference (employeecode, def_font_name, defkeybord, font_size) VALUES
  ('1', 'Lohit Devanagari', 'Remington', '14'),
  ('2', 'Lohit Devanagari', 'Remington', '14');

-- ---------------------------------------------------------------------------
-- Baskets of the main window. permissioncavar gives the tabs (first row by
-- priorty is the opening tab); master_queries holds each tab's grid query.
-- The program replaces the #$...$# placeholders, then appends filters
-- (" and status='..'", author, category, sourcecode, heading/story) and
-- " order by ...", so each query ends inside its WHERE clause.
-- ---------------------------------------------------------------------------
INSERT INTO permissioncavar (applicable_to, shortname, cavarname, priorty) VALUES
  ('1', 'Str_Ass', 'Story Assigner', 1),
  ('1', 'My_Bas', 'My Basket', 2),
  ('1', 'Wir_bas', 'Wire Basket', 3),
  ('1', 'App_bas', 'Approved Basket', 4),
  ('1', 'Pho_Man', 'Photo Manager', 5),
  ('1', 'Str_evn', 'Events', 7),          -- the Events button (EventViewer), no tab
  ('2', 'My_Bas', 'My Basket', 1);

-- One query family: every basket selects the same columns (@cols) and differs only in its rows.
-- A sort on any grid column carries over to the next basket as " order by <column>", so each
-- basket has them all (gridprep hides those a basket does not show). The table keeps its name:
-- the filters appended for the Approved Basket name storyinfo.heading and approvedstory.author.
-- Category is read where Change Category (frmchangecategory) writes it, the latest
-- storycategories row, else storyinfo.category. Flow and Page are of the chosen edition
-- (#$editioncode$#, replaced for the Approved Basket): Flow is 'Y' once the story is placed on
-- a page of it. Sta = 1: the agency copy is already on a desk; mark = 1: urgent.
SET @cols = 'select if(exists(select 1 from storypictures x where x.storycode=storyinfo.storycode),''{'','''') as Pic,
 '''' as Media,
 if(exists(select 1 from storyinfo w where w.wire_id=storyinfo.storycode and w.centercode=storyinfo.centercode),''1'',''0'') as Sta,
 if(storyinfo.priority=''High'',''1'',''0'') as mark,
 ifnull((select max(p.flow) from storypageassignmentdetails p where p.storycode=storyinfo.storycode and p.edsupcode=''#$editioncode$#''),'''') as Flow,
 ifnull((select max(p.pageno) from storypageassignmentdetails p where p.storycode=storyinfo.storycode and p.edsupcode=''#$editioncode$#''),'''') as Page,
 ifnull((select max(t.take) from storytake t where t.storycode=storyinfo.storycode and t.version=storyinfo.version),''-'') as Take,
 storyinfo.heading as Heading,
 date_format(storyinfo.storydate,''%H:%i'') as Time,
 storyinfo.storycode as StoryCode,
 ifnull((select concat(e.firstname,'' '',e.lastname) from employee e where e.employeecode=storyinfo.author),'''') as Author,
 ifnull((select concat(e.firstname,'' '',e.lastname) from storyassignmentdetails d, employee e where e.employeecode=d.assignedto and d.storycode=storyinfo.storycode and ifnull(d.blocked,''N'')<>''Y'' order by d.sno desc limit 1),'''') as Assigned_To,
 ifnull((select concat(e.firstname,'' '',e.lastname) from approvedstory a, employee e where e.employeecode=a.assignedby and a.storycode=storyinfo.storycode and a.version=storyinfo.version limit 1),'''') as ApprovedBy,
 concat(ifnull((select a.description from agency a where a.agencycode=storyinfo.sourcecode and storyinfo.source=''Agency''),''''),
        ifnull((select c.description from centers c where c.centercode=storyinfo.sourcecode and storyinfo.source=''Center''),'''')) as Source,
 ifnull((select d.description from desks d where d.deskcode=storyinfo.deskcode and d.centercode=storyinfo.centercode and d.publicationcode=storyinfo.publicationcode),'''') as Desk,
 ifnull((select g.description from storycategories s, category g where g.categorycode=s.category and s.storycode=storyinfo.storycode order by s.version desc limit 1),ifnull(storyinfo.category,'''')) as Category,
 ifnull((select max(w.wordcount) from wordcount w where w.storycode=storyinfo.storycode),0) as Words,
 storyinfo.status as Status,
 storyinfo.version as Version,
 ifnull(storyinfo.languagecode,''1'') as LanguageCode,
 ifnull(storyinfo.assigned,''N'') as Assigned,
 if(exists(select 1 from employeework o where o.storycode=storyinfo.storycode),''Yes'',''No'') as openstatus,
 ifnull((select concat(e.firstname,'' '',e.lastname) from storypull p, employee e where e.employeecode=p.pulledby and p.storycode=storyinfo.storycode limit 1),'''') as PulledBy
from storyinfo';
-- Today's stories of the user's centre, latest version of each.
SET @today = 'storyinfo.storydate between ''#$Datefrm$#'' and ''#$Dateto$#''
 and storyinfo.centercode=''#$centercode$#''
 and storyinfo.version=(select max(x.version) from storyinfo x where x.storycode=storyinfo.storycode)';

-- Stories of the desk.
INSERT INTO master_queries (name, applicable_to, query) VALUES ('Str_Ass', '1', CONCAT(@cols, '
where ', @today, ' and storyinfo.deskcode=''#$Desk$#'' and storyinfo.publicationcode=''#$publicationcode$#''
 and storyinfo.status in (''New'',''Submit'',''Approved'',''Modify'',''Reject'',''Transfer'',''TempSave'',''Delete'',''Password'')'));

-- Stories written by or assigned to the user.
INSERT INTO master_queries (name, applicable_to, query) VALUES ('My_Bas', '1', CONCAT(@cols, '
where ', @today, ' and storyinfo.publicationcode=''#$publicationcode$#'' and storyinfo.status<>''Delete''
 and (storyinfo.author=''#$empcode$#''
      or exists(select 1 from storyassignmentdetails d where d.storycode=storyinfo.storycode and d.assignedto=''#$empcode$#'' and ifnull(d.blocked,''N'')<>''Y''))'));
INSERT INTO master_queries (name, applicable_to, query)
  SELECT 'My_Bas', '2', query FROM master_queries WHERE name = 'My_Bas' AND applicable_to = '1';

-- Agency copy not yet on a desk.
INSERT INTO master_queries (name, applicable_to, query) VALUES ('Wir_bas', '1', CONCAT(@cols, '
where ', @today, ' and storyinfo.source=''Agency'' and ifnull(storyinfo.wire_id,'''')='''''));

-- Approved stories of the publication.
INSERT INTO master_queries (name, applicable_to, query) VALUES ('App_bas', '1', CONCAT(@cols, ', approvedstory
where ', @today, ' and storyinfo.publicationcode=''#$publicationcode$#''
 and approvedstory.storycode=storyinfo.storycode and approvedstory.version=storyinfo.version'));

-- Default column widths per tab, one per grid column: the tick box, then Pic, Media, Sta, mark,
-- Flow, Page, Take, Heading, Time, StoryCode, Author, Assigned_To, ApprovedBy, Source, Desk,
-- Category, Words, Status, Version, LanguageCode, Assigned, openstatus, PulledBy; 5 or less
-- hides the column.
INSERT INTO gridprep (employeecode, cavar, colsizes) VALUES
  ('default', 'Str_Ass', '40,25,25,0,0,0,0,30,330,50,85,110,110,0,90,0,80,50,70,35,0,0,0,90'),
  ('default', 'My_Bas',  '40,25,0,0,0,0,0,30,330,50,85,110,0,0,0,0,80,0,25,35,0,0,0,0'),
  ('default', 'Wir_bas', '40,0,0,0,0,0,0,0,380,50,85,0,0,0,80,0,80,50,70,0,0,0,0,0'),
  ('default', 'App_bas', '40,25,0,0,0,0,40,0,330,50,85,110,0,110,0,90,80,50,70,35,0,0,0,0');

-- ---------------------------------------------------------------------------
-- Today's stories (story codes C-<centre>-<n>; centers.storycount counts them).
-- Line breaks in story text are stored as <VBCRLF>, as the editor saves them.
-- ---------------------------------------------------------------------------
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-1120', 1, 'City council approves new water supply scheme', 'WATER-SCHEME',
   'The city council on Monday approved a water supply scheme for the eastern wards.<VBCRLF>The first phase will lay 40 km of new pipeline before the monsoon.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t150, @t150, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'water, council', '', '1', '1', NULL),
  ('C-1-2348', 1, 'Heavy rain disrupts traffic in old city', 'RAIN-TRAFFIC',
   'Heavy rain since early morning flooded several roads in the old city.',
   'New', 'E002', 'E002', 'Center', '1', 'High', @t120, @t120, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'City', 'rain, traffic', '', '1', '1', NULL),
  ('C-1-2348', 2, 'Heavy rain disrupts traffic in old city', 'RAIN-TRAFFIC',
   'Heavy rain since early morning flooded several roads in the old city.<VBCRLF>Traffic police diverted buses away from the market area until noon.',
   'Submit', 'E002', 'E002', 'Center', '1', 'High', @t45, @t45, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'rain, traffic', '', '1', '1', NULL),
  ('C-1-3501', 1, 'State budget allots Rs 500 crore for rural roads', 'BUDGET-ROADS',
   'The state budget presented on Monday allots Rs 500 crore for rural roads.<VBCRLF>Work on 1,200 km of village roads is to start this year.',
   'Approved', 'E002', 'E001', 'Center', '1', 'Medium', @t200, @t200, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'Business', 'budget, roads', '', '1', '1', NULL),
  ('C-1-4077', 1, 'नगर निगम चुनाव की तारीखें घोषित', 'NIGAM-CHUNAV',
   'राज्य निर्वाचन आयोग ने नगर निगम चुनाव की तारीखें घोषित कर दीं।<VBCRLF>मतदान अगले महीने दो चरणों में होगा।',
   'Approved', 'E001', 'E001', 'Center', '1', 'Medium', @t170, @t170, '3', 'N', '1', '', 'N', 'N', '2', '0', 'City', 'चुनाव', '', '1', '1', NULL),
  ('C-1-5263', 1, 'Local team wins inter-district cricket final', 'CRICKET-FINAL',
   'The city eleven beat the visitors by six wickets in the inter-district final at the stadium.',
   'Submit', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'N', 'N', '2', '0', 'Sports', 'cricket', '', '1', '1', NULL),
  ('C-1-6914', 1, 'Cyclone warning issued for coastal districts', 'CYCLONE',
   'The weather office issued a cyclone warning for four coastal districts.',
   'New', 'E002', 'E001', 'Agency', '2', 'High', @t30, @t30, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'National', 'cyclone', '', '1', '1', 'A-1-102'),
  -- agency copy waiting in the wire basket (no desk yet)
  ('A-1-101', 1, 'RBI keeps repo rate unchanged at 6.5 per cent', 'RBI-POLICY',
   'The Reserve Bank of India kept the repo rate unchanged at 6.5 per cent.',
   'New', '', '', 'Agency', '1', 'High', @t20, @t20, '1', 'N', '', '', 'Y', 'N', '2', '0', 'Business', 'RBI', '', '1', '1', NULL),
  ('A-1-102', 1, 'Cyclone warning issued for coastal districts', 'CYCLONE',
   'The weather office issued a cyclone warning for four coastal districts.',
   'New', '', '', 'Agency', '2', 'Low', @t40, @t40, '1', 'N', '', '', 'Y', 'N', '2', '0', 'National', 'cyclone', '', '1', '1', NULL),
  ('A-1-103', 1, 'सेंसेक्स 400 अंक चढ़ा', 'SENSEX',
   'बंबई शेयर बाजार का सेंसेक्स आज 400 अंक चढ़ कर बंद हुआ।',
   'New', '', '', 'Agency', '1', 'Low', @t90, @t90, '3', 'N', '', '', 'Y', 'N', '2', '0', 'Business', 'सेंसेक्स', '', '1', '1', NULL);

INSERT INTO wordcount (storycode, wordcount)
  SELECT storycode, CHAR_LENGTH(story) - CHAR_LENGTH(REPLACE(story, ' ', '')) + 1
  FROM storyinfo s WHERE version = (SELECT MAX(version) FROM storyinfo x WHERE x.storycode = s.storycode);

-- Assignments by the desk in-charge.
INSERT INTO storyassignment (centercode, sno, assignedby, assigneddate) VALUES
  ('1', 1, 'E001', @t150),
  ('1', 2, 'E001', @t30);
INSERT INTO storyassignmentdetails (storycode, assignedto, versioncode, blocked, comments, duedate, inchargepriority, sno) VALUES
  ('C-1-2348', 'E002', 1, 'N', 'Get a word from the traffic police', NOW() + INTERVAL 2 HOUR, 'High', 1),
  ('C-1-6914', 'E002', 1, 'N', 'Add local preparations', NOW() + INTERVAL 2 HOUR, 'High', 2);

-- Approved copy and its place on page 1 of the City Edition.
INSERT INTO approvedstory (storycode, version, assignedby, author, deskcode, filename, heading, publicationcode, tdate) VALUES
  ('C-1-3501', 1, 'E001', 'E002', '1', '', 'State budget allots Rs 500 crore for rural roads', '1', @t90),
  ('C-1-4077', 1, 'E001', 'E001', '1', '', 'नगर निगम चुनाव की तारीखें घोषित', '1', @t60);
INSERT INTO storypageassignmentdetails (storycode, edsupcode, flow, pageno, eduadd, grouptitle, priority, storyflowtime, versioncode) VALUES
  ('C-1-3501', '1', 'Y', '1', '', '', '1', @t60, 1);

-- ---------------------------------------------------------------------------
-- Today's photos: new, sent to the scanner, and scanned and attached to a story.
-- scripts/db.sh makes a placeholder file for each seeded photo (make_pictures).
-- filesize is the photo's pixel size WIDTHxHEIGHT, as the upload (frmpicinfo) stores it.
-- ---------------------------------------------------------------------------
INSERT INTO photoinfo (photocode, filepath, caption, filesize, format, deskcode, subject, photographer, comments,
                       photodate, employeecode, source, sourcecode, keywords, converted, category, city,
                       toscanner, photoopen, col, scanned, parentdeskcode, languagecode, place, event, resolution,
                       publication, centercode) VALUES
  (1, CONCAT(@pics, 'WATER_TANK_01.JPG'), 'New overhead tank in the eastern wards', '3000x2000', 'JPG', '1', 'Water supply',
   'Ramesh Kumar', '', @t150, 'E001', 'Center', '1', 'water, tank', '1', 'News', 'City',
   '0', '0', '2', '0', '', '1', 'Eastern wards', '', '300', '1', '1'),
  (2, CONCAT(@pics, 'RAIN_TRAFFIC_01.JPG'), 'Buses wade through a flooded road near the market', '4000x2667', 'JPG', '1', 'Rain',
   'Ramesh Kumar', '', @t120, 'E001', 'Center', '1', 'rain, traffic', '1', 'News', 'City',
   '1', '0', '2', '0', '', '1', 'Old city', '', '300', '1', '1'),
  (3, CONCAT(@pics, 'CRICKET_FINAL_01.JPG'), 'The city captain lifts the trophy after the final', '3600x2400', 'JPG', '1', 'Cricket',
   'Ramesh Kumar', '', @t60, 'E001', 'Center', '1', 'cricket, final', '1', 'Sports', 'City',
   '1', '0', '2', '1', '', '1', 'Stadium', 'Inter-district final', '300', '1', '1');

INSERT INTO storypictures (path, storycode, processimagepath, scan, deskcode, caption, col, currentdate, format, no, parentdeskcode, version) VALUES
  (CONCAT(@pics, 'CRICKET_FINAL_01.JPG'), 'C-1-5263', '', '1', '1', 'The city captain lifts the trophy after the final', '2', @t60, 'JPG', 1, '', 1);

-- dictionary tools (words, autocorrect pairs, referred words per centre, questions)
-- ---------------------------------------------------------------------------
INSERT INTO tbl_word (wordid, word) VALUES
  ('1', 'राज्य'), ('2', 'आयोग'), ('3', 'नगर'), ('4', 'निगम'), ('5', 'चुनाव'),
  ('6', 'चुनावों'), ('7', 'तारीखें'), ('8', 'घोषित'), ('9', 'मतदान');
INSERT INTO tbl_autocorrect_word (word, correctedword) VALUES
  ('चुनाब', 'चुनाव'), ('घोसित', 'घोषित'), ('मतदाण', 'मतदान');
-- word: the word the editor marks for the centre; referredword: the better word offered for it.
INSERT INTO tbl_uni_referredword (centercode, word, referredword) VALUES
  ('1', 'तारीखें', 'तिथियाँ'), ('1', 'मतदान', 'वोटिंग');
INSERT INTO tbl_center (description) VALUES ('Head Office'), ('North Bureau');
INSERT INTO tbl_dic (word, hindi, gender, meaning, comment) VALUES
  ('election', 'चुनाव', 'masculine', 'choosing representatives by vote', 'civic news'),
  ('budget', 'बजट', 'masculine', 'an estimate of income and spending', 'business desk'),
  ('scheme', 'योजना', 'feminine', 'a plan of work', 'government news');
INSERT INTO tbl_ques (empcode, question, comment, q_flag) VALUES
  ('E001', 'Should repo rate be translated?', 'Keep it in English.', 'Y'),
  ('E001', 'Is तिथियाँ preferred to तारीखें in headlines?', NULL, 'N'),
  ('E002', 'What is the Hindi for cyclone?', NULL, 'N');

-- TV rundowns (frmtvad, frmCreateRundown, frmimportrundown)
-- Approved TV copy on the National desk, dated just after midnight: the rundown console lists the
-- latest version of today's stories when it is above 1 (C-1-7302's heading has a quote).
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-7301', 1, 'Flood relief camps opened in low-lying areas', 'FLOOD-CAMPS', 'Relief camps opened in six low-lying areas.',
   'New', 'E002', 'E002', 'Center', '1', 'High', CURDATE() + INTERVAL 1 MINUTE, CURDATE() + INTERVAL 1 MINUTE, '1', 'N', '2', '', 'Y', 'N', '2', '0', 'National', 'flood', '', '1', '1', NULL),
  ('C-1-7301', 2, 'Flood relief camps opened in low-lying areas', 'FLOOD-CAMPS', 'Relief camps opened in six low-lying areas.<VBCRLF>Boats stand by in two wards.',
   'Approved', 'E002', 'E001', 'Center', '1', 'High', CURDATE() + INTERVAL 1 MINUTE, CURDATE() + INTERVAL 1 MINUTE, '1', 'N', '2', '', 'N', 'N', '2', '0', 'National', 'flood', '', '1', '1', NULL),
  ('C-1-7302', 1, 'Mayor''s review of drainage work', 'DRAINAGE', 'The mayor reviewed drainage work before the monsoon.',
   'New', 'E002', 'E002', 'Center', '1', 'Medium', CURDATE() + INTERVAL 2 MINUTE, CURDATE() + INTERVAL 2 MINUTE, '1', 'N', '2', '', 'Y', 'N', '2', '0', 'National', 'drainage', '', '1', '1', NULL),
  ('C-1-7302', 2, 'Mayor''s review of drainage work', 'DRAINAGE', 'The mayor reviewed drainage work before the monsoon.',
   'Approved', 'E002', 'E001', 'Center', '1', 'Medium', CURDATE() + INTERVAL 2 MINUTE, CURDATE() + INTERVAL 2 MINUTE, '1', 'N', '2', '', 'N', 'N', '2', '0', 'National', 'drainage', '', '1', '1', NULL),
  ('C-1-7303', 1, 'Metro line trial run begins', 'METRO-TRIAL', 'The trial run of the metro line began on Monday.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', CURDATE() + INTERVAL 3 MINUTE, CURDATE() + INTERVAL 3 MINUTE, '1', 'N', '2', '', 'Y', 'N', '2', '0', 'National', 'metro', '', '1', '1', NULL),
  ('C-1-7303', 2, 'Metro line trial run begins', 'METRO-TRIAL', 'The trial run of the metro line began on Monday.',
   'Approved', 'E002', 'E001', 'Center', '1', 'Low', CURDATE() + INTERVAL 3 MINUTE, CURDATE() + INTERVAL 3 MINUTE, '1', 'N', '2', '', 'N', 'N', '2', '0', 'National', 'metro', '', '1', '1', NULL);
-- Today's rundowns and yesterday's (Import Run Order copies yesterday's to an empty tomorrow);
-- C-1-7301 already runs in today's morning bulletin.
INSERT INTO slot_master (slot_id, slot_description, slot_duration, slot_starttime, slot_endtime) VALUES
  (1201, 'Morning Bulletin', '30', CURDATE() + INTERVAL 7 HOUR, CURDATE() + INTERVAL 450 MINUTE),
  (1202, 'Nine O''Clock News', '30', CURDATE() + INTERVAL 21 HOUR, CURDATE() + INTERVAL 1290 MINUTE),
  (1203, 'Morning Bulletin', '30', CURDATE() - INTERVAL 1 DAY + INTERVAL 7 HOUR, CURDATE() - INTERVAL 1 DAY + INTERVAL 450 MINUTE),
  (1204, 'Evening News', '45', CURDATE() - INTERVAL 1 DAY + INTERVAL 19 HOUR, CURDATE() - INTERVAL 1 DAY + INTERVAL 1185 MINUTE);
INSERT INTO runorder_info (program_id, refrence_id, content_format, description, flag, plan_duration, runorder_date, status, video_id) VALUES
  ('1201', 'C-1-7301', 'STORY', 'Flood relief camps opened in low-lying areas', 'N', '', CURDATE() + INTERVAL 7 HOUR, 'New', NULL);

-- media (story audio/video, media basket, media status)
-- The desk in-charge has the Audio/Video basket (Options menu item and the "Media Files" button).
INSERT INTO permissioncavar (applicable_to, shortname, cavarname, priorty) VALUES
  ('1', 'Aud_Bas', 'Audio/Video', 6);
-- Two media versions of the rain story (Showvedio plays them; the grid's Media column shows an icon).
INSERT INTO media (filename, filepath, employeename, imgname, status, version, flag, source, sourcecode, mediadate,
                   deskcode, priority, storycode, description, duration, media_type) VALUES
  ('rain_market.avi', 'media/C-1-2348_rain_market.avi', 'Anil  Mehta', '2140 KB', 'New', 1, 'Y', 'Center', '1', @t45,
   '1', 'Medium', 'C-1-2348', 'Buses in the flooded market road', '00:00:42', '.avi'),
  ('rain_police.mp3', 'media/C-1-2348_rain_police.mp3', 'Anil  Mehta', '512 KB', 'New', 2, 'Y', 'Center', '1', @t40,
   '1', 'Medium', 'C-1-2348', 'Traffic police on the diversions', '00:01:05', '.mp3');
-- Today's archived media files of desk 1 (the Audio/Video basket lists them).
INSERT INTO mediainfo (filepath, thumbpath, filesize, fileduration, format, deskcode, photographer, mediadate, source,
                       sourcecode, converted, status, filename, filetype, bitrate, screenrate, caption) VALUES
  (CONCAT('GALVEVO\VIDEO\', DATE_FORMAT(@day, '%d%m%y'), '\Media\flood_camp.avi'), CONCAT('GALVEVO\VIDEO\', DATE_FORMAT(@day, '%d%m%y'), '\thumb\flood_camp.jpg'),
   '4382710', ' 00:01:12.40', '.avi', '1', '', GREATEST(NOW() - INTERVAL 2 MINUTE, CURDATE()), '1', 'Centers', '1', 'New', 'flood_camp.avi', 'Audio/Video', ' 486 kb/s', ' 640x480', 'Relief camp in the eastern wards'),
  (CONCAT('GALVEVO\VIDEO\', DATE_FORMAT(@day, '%d%m%y'), '\Media\mayor_speech.mp3'), CONCAT('GALVEVO\VIDEO\', DATE_FORMAT(@day, '%d%m%y'), '\thumb\mayor_speech.jpg'),
   '1048576', ' 00:02:10.00', '.mp3', '1', '', GREATEST(NOW() - INTERVAL 3 MINUTE, CURDATE()), '1', 'Centers', '1', 'New', 'mayor_speech.mp3', 'Audio', ' 64 kb/s', '', 'The mayor on drainage work');

-- TV script editor (editortv)
-- Language 5 is a TV script: the story grid opens it in the TV editor (Deskinchargeform.showeditor),
-- and the TV editor saves its versions with it.
INSERT INTO language (languagecode, description, fontname, fontsize) VALUES ('5', 'TV Script', 'DejaVu Sans', 14);
-- The TV editor's style box, by priority.
INSERT INTO galvevostylesheet (activeflag, publicationcode, priority, stylesheet) VALUES
  ('Y', '1', '1', 'Heading'), ('Y', '1', '2', 'Sub Heading'), ('Y', '1', '3', 'Intro'),
  ('Y', '1', '4', 'Comment'), ('Y', '1', '5', 'CG'), ('Y', '1', '6', 'VoiceHover');
-- C-1-7901: plain TV script, not yet assigned (opens from the Story Assigner).
-- C-1-7902: TV script in STY layout with a CG line (\CGPos) and a voice-over (\VOPos), written by the
--           desk in-charge and assigned to the reporter (opens from My Basket); page_acquired is the
--           planned duration. C-1-7911 / C-1-7912 are the same two for the tests.
SET @tvsty = CONCAT('%StoryInfo<VBCRLF>\StoryCode{C-1-7902}\Author{E001}\Owner{E001}\Version{1}\Source{Center}\KeyWords{flood}\Refrences{}\Priority{High}\Categories{City}\SubCategories{Civic}\Center{1}\DateOfArrival{}<VBCRLF>',
  '%StoryFormat<VBCRLF>\Template{0}\columns{2}\LinesPerColumn{3}\Depth{0}\Headlines{1}<VBCRLF>',
  '%Headline1<VBCRLF>\Template{1}\lines{1}\Matter{\lFlood relief reaches villages}EndOfMatter<VBCRLF>',
  '%Bodytext<VBCRLF>\Lines{3}\Characters{164}\Words{}\Matter{\lFLOOD RELIEF REACHES VILLAGES<VBCRLF>Relief boats reached twelve villages cut off by the flood on Tuesday.<VBCRLF>The district collector said food packets will be dropped by air.}EndOfMatter<VBCRLF>',
  '\BoldPos{}\ItalicPos{}\SubScriptPos{}\SuperScriptPos{}\RomePos{}\CGPos{1,30:}\VOPos{101,165:}\COPos{}\MEPos{}\CGIndex{}\VOIndex{}\');
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, page_acquired) VALUES
  ('C-1-7901', 1, 'Metro trial run on the east line', 'METRO-TRIAL',
   'The metro ran its first trial on the east line on Tuesday.<VBCRLF>Passenger service is to start next month.',
   'New', 'E001', 'E001', 'Center', '1', 'Medium', @t40, @t40, '5', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'metro', '', '1', '1', '01:30'),
  ('C-1-7902', 1, 'Flood relief reaches villages', 'FLOOD-RELIEF',
   'FLOOD RELIEF REACHES VILLAGES<VBCRLF>Relief boats reached twelve villages cut off by the flood on Tuesday.<VBCRLF>The district collector said food packets will be dropped by air.',
   'New', 'E001', 'E001', 'Center', '1', 'High', @t45, @t45, '5', 'Y', '1', @tvsty, 'Y', 'N', '2', '0', 'City', 'flood', '', '1', '1', '02:00'),
  ('C-1-7911', 1, 'Metro trial run on the east line', 'METRO-TRIAL',
   'The metro ran its first trial on the east line on Tuesday.<VBCRLF>Passenger service is to start next month.',
   'New', 'E001', 'E001', 'Center', '1', 'Medium', @t40, @t40, '5', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'metro', '', '1', '1', '01:30'),
  ('C-1-7912', 1, 'Flood relief reaches villages', 'FLOOD-RELIEF',
   'FLOOD RELIEF REACHES VILLAGES<VBCRLF>Relief boats reached twelve villages cut off by the flood on Tuesday.<VBCRLF>The district collector said food packets will be dropped by air.',
   'New', 'E001', 'E001', 'Center', '1', 'High', @t45, @t45, '5', 'Y', '1', REPLACE(@tvsty, 'C-1-7902', 'C-1-7912'), 'Y', 'N', '2', '0', 'City', 'flood', '', '1', '1', '02:00');
INSERT INTO wordcount (storycode, wordcount) VALUES ('C-1-7901', 20), ('C-1-7902', 29), ('C-1-7911', 20), ('C-1-7912', 29);
INSERT INTO durationcount (storycode, headingduration, storyduration) VALUES ('C-1-7902', '00:05', '00:06'), ('C-1-7912', '00:05', '00:06');
INSERT INTO storyassignment (centercode, sno, assignedby, assigneddate) VALUES ('1', 9, 'E001', @t45);
INSERT INTO storyassignmentdetails (storycode, assignedto, versioncode, blocked, comments, duedate, inchargepriority, sno) VALUES
  ('C-1-7902', 'E002', 1, 'N', 'Cut the voice-over to 20 seconds', NOW() + INTERVAL 2 HOUR, 'High', 9),
  ('C-1-7912', 'E002', 1, 'N', 'Cut the voice-over to 20 seconds', NOW() + INTERVAL 2 HOUR, 'High', 9);
-- A word a script may not carry: saving it is refused.
INSERT INTO bannedword (word) VALUES ('gruesome');

-- pictures (photo manager, picture view of the main window, picture library)
-- ---------------------------------------------------------------------------
-- Photos of today on the City desk, one per job that changes a photo's state: sent to the
-- scanner (MARKET_FIRE), assigned to a page (BRIDGE_OPENING), new caption (SCHOOL_RESULT).
-- The Bo right gives the desks whose pictures Frmpictures lists under "All".
INSERT INTO photoinfo (photocode, filepath, caption, filesize, format, deskcode, subject, photographer, comments,
                       photodate, employeecode, source, sourcecode, keywords, converted, category, city,
                       toscanner, photoopen, col, scanned, parentdeskcode, languagecode, place, event, resolution,
                       publication, centercode) VALUES
  (71, CONCAT(@pics, 'MARKET_FIRE_01.JPG'), 'Fire tenders at the vegetable market', '2400x1600', 'JPG', '1', 'Fire',
   'Ramesh Kumar', '', @t45, 'E001', 'Center', '1', 'fire, market', '1', 'News', 'City',
   '0', '0', '2', '0', '', '1', 'Vegetable market', '', '300', '1', '1'),
  (72, CONCAT(@pics, 'BRIDGE_OPENING_01.JPG'), 'The new bridge over the canal opens to traffic', '2800x1867', 'JPG', '1', 'Roads',
   'Ramesh Kumar', '', @t40, 'E001', 'Center', '1', 'bridge', '1', 'News', 'City',
   '0', '0', '2', '0', '', '1', 'Canal road', '', '300', '1', '1'),
  (73, CONCAT(@pics, 'SCHOOL_RESULT_01.JPG'), 'Students check their board results', '1800x1200', 'JPG', '1', 'Education',
   'Ramesh Kumar', '', @t30, 'E001', 'Center', '1', 'school, results', '1', 'News', 'City',
   '0', '0', '2', '0', '', '1', 'Model school', '', '300', '1', '1');
INSERT INTO userpermissions (employeecode, permissioncode, criteria) VALUES ('E001', 'Bo', '1~2');

-- story editor (editor, MDIEDITOR, Submit, spell check, print, Roman view)
-- C-1-8801: English story, New and not yet assigned, so its heading is white in the Story Assigner
--           (the only colour a double-click there opens); word limit 100 (StoryLenght).
-- C-1-8802: Hindi version 2 (TempSave, by the desk in-charge, My Basket) of an English version 1,
--           which the editor's Roman button shows beside it.
-- C-1-8803: TempSave story of today with an apostrophe: the editor saves it in place (update).
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode) VALUES
  ('C-1-8801', 1, 'Bus fares to go up from next month', 'BUS-FARES',
   'The transport corporation will raise bus fares by ten per cent from next month.<VBCRLF>Monthly passes keep their old price.',
   'New', 'E002', 'E002', 'Center', '1', 'Medium', @t90, @t90, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'bus, fares', '', '1', '1'),
  ('C-1-8802', 1, 'Schools to reopen on Monday', 'SCHOOLS-REOPEN',
   'All government schools will reopen on Monday after the flood holidays.',
   'New', 'E002', 'E002', 'Center', '1', 'Medium', @t120, @t120, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'City', 'schools', '', '1', '1'),
  ('C-1-8802', 2, 'स्कूल सोमवार से खुलेंगे', 'SCHOOLS-REOPEN',
   'बाढ़ की छुट्टियों के बाद सभी सरकारी स्कूल सोमवार से खुलेंगे।',
   'TempSave', 'E001', 'E001', 'Center', '1', 'Medium', @t60, @t60, '3', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'schools', '', '1', '1'),
  ('C-1-8803', 1, 'Mayor''s office moves to the new civic centre', 'MAYOR-OFFICE',
   'The mayor''s office moved to the new civic centre on Tuesday.',
   'TempSave', 'E001', 'E001', 'Center', '1', 'Low', @t45, @t45, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'mayor', '', '1', '1');
INSERT INTO wordcount (storycode, wordcount) VALUES ('C-1-8801', 21), ('C-1-8802', 8), ('C-1-8803', 11);
INSERT INTO storylenght (storycode, storylenght) VALUES ('C-1-8801', '100');
-- A word the desk may not print: saving a story with it is refused.
INSERT INTO bannedword (word) VALUES ('bloody');
-- Picture library (frmSearchPic): one archived photo (asset type 2), taken in 2019.
INSERT INTO tbl_asset_general_details (asset_physical_location_path, asset_type_unique_id, asset_category_name, asset_event, asset_filename, asset_headline, asset_keywords, asset_place, asset_photodate) VALUES
  ('LIBRARY\PHOTOS\2019\LIGHTHOUSE_01.JPG', '2', 'City', 'Heritage walk', 'LIGHTHOUSE_01.JPG', 'The old lighthouse at dusk', 'lighthouse, heritage', 'Harbour', '2019-11-09 17:45:00');
-- An agency photo of today (Centers "Agency" in the picture view; "Send To Workflow" pulls it in).
INSERT INTO photoinfo_agency (photocode, filepath, caption, filesize, format, deskcode, photographer, photodate, employeecode,
                              source, sourcecode, converted, toscanner, scanned, languagecode, city, country_name) VALUES
  (1, CONCAT('GALVEVO\AGENCY\CENTERSTORIES\', DATE_FORMAT(@day, '%d%m%y'), '\PTI_MONSOON_01.JPG'), 'Monsoon clouds over the coast',
   '3000x2000', 'JPG', '1', 'PTI', @t30, 'E001', 'Agency', '1', '1', '0', '0', '1', 'Mumbai', 'India');

-- story desk of the main window (Deskinchargeform)
-- Stories the desk tests act on, one per job that changes a story: C-1-9601 is assigned, C-1-9602
-- deleted, C-1-9603 (already assigned) moved to another date, C-1-9604 given another category.
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-9601', 1, 'Ward office opens evening counter', 'WARD-COUNTER',
   'The ward office will keep a counter open until 8 pm for property tax payments.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'ward', '', '1', '1', NULL),
  ('C-1-9602', 1, 'Central library extends reading hours', 'LIBRARY-HOURS',
   'The central library will stay open until 10 pm during the examination season.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'library', '', '1', '1', NULL),
  ('C-1-9603', 1, 'Bus depot to shift to ring road', 'BUS-DEPOT',
   'The city bus depot will move to the ring road by the end of the year.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'City', 'bus', '', '1', '1', NULL),
  ('C-1-9604', 1, 'Night market gets new rules', 'NIGHT-MARKET',
   'Stalls at the night market must close by midnight under the new rules.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'market', '', '1', '1', NULL);
INSERT INTO storyassignment (centercode, sno, assignedby, assigneddate) VALUES ('1', 96, 'E001', @t60);
INSERT INTO storyassignmentdetails (storycode, assignedto, versioncode, blocked, comments, duedate, inchargepriority, sno) VALUES
  ('C-1-9603', 'E002', 1, 'N', '', NOW() + INTERVAL 2 HOUR, 'Low', 96);
INSERT INTO storycategories (storycode, version, category) VALUES ('C-1-9604', 1, '2');
-- A saved search of the desk in-charge (the Story Assigner query of today, cricket only).
INSERT INTO savesearch (empcode, application, deskcode, searchrefrence, serchcategory, serchstring)
  SELECT 'E001', 'N', '1', 'Cricket today', 'Str_Ass',
         CONCAT(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(query, '#$Datefrm$#', DATE_FORMAT(@day, '%Y-%m-%d %H:%i:%s')),
                '#$Dateto$#', DATE_FORMAT(@day + INTERVAL 1 DAY, '%Y-%m-%d %H:%i:%s')), '#$Desk$#', '1'),
                '#$centercode$#', '1'), '#$publicationcode$#', '1'), ' and heading like ''%cricket%''')
  FROM master_queries WHERE name = 'Str_Ass' AND applicable_to = '1';

-- main window's other forms (story tools, sending, chat, preferences)
-- C-1-1401: two versions, a log and comments (story log, versions, compare, comments; read only).
-- C-1-1402: category change, preview; C-1-1403: move to another date; C-1-1404: comment save;
-- C-1-1405: send to another centre (centre 3 is a printing centre); C-3-1406: a story of centre 3 (pulled).
-- Publication 2 with its default desk 3 (change publication); a chat of today, a news-list item,
-- and C-1-1401 sent to centre 3 (transmission report).
INSERT INTO centers (centercode, description, parentcentercode, isprintingcenter, storycount) VALUES
  ('3', 'South Printing Centre', '1', 1, 0);
INSERT INTO publication (id, publication, agencylanguages, desks, languagecode, magazine_workflow) VALUES
  ('2', 'Weekly Magazine', 'English', '3', '1', 'Y');
INSERT INTO desks (deskcode, centercode, publicationcode, deskincharge, description, default_desk) VALUES
  ('3', '1', '2', 'E001', 'Magazine', 'Y');
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode) VALUES
  ('C-1-1401', 1, 'Flyover work to finish by June', 'FLYOVER',
   'The new flyover at the station crossing will open in June.', 'New', 'E002', 'E002', 'Center', '1', 'Low',
   @t150, @t150, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'City', 'flyover', 'Check the date with the engineer', '1', '1'),
  ('C-1-1401', 2, 'Flyover work to finish by June', 'FLYOVER',
   'The new flyover at the station crossing will open in July.', 'Submit', 'E002', 'E002', 'Center', '1', 'Low',
   @t120, @t120, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'flyover', 'Check the date with the engineer', '1', '1'),
  ('C-1-1402', 1, 'Stadium gets new floodlights', 'FLOODLIGHTS',
   'The stadium will get new floodlights before the league.', 'New', 'E002', 'E002', 'Center', '1', 'Low',
   @t90, @t90, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'stadium', '', '1', '1'),
  ('C-1-1403', 1, 'Book fair opens at the exhibition ground', 'BOOK-FAIR',
   'The ten-day book fair opens at the exhibition ground.', 'New', 'E002', 'E002', 'Center', '1', 'Low',
   @t90, @t90, '1', 'Y', '1', '', 'Y', 'N', '2', '0', 'City', 'books', '', '1', '1'),
  ('C-1-1404', 1, 'Lake clean-up drive this Sunday', 'LAKE-CLEANUP',
   'Volunteers will clean the lake shore this Sunday.', 'New', 'E002', 'E002', 'Center', '1', 'Low',
   @t90, @t90, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'lake', '', '1', '1'),
  ('C-1-1405', 1, 'Metro trial run next week', 'METRO-TRIAL',
   'The first metro trial run is set for next week.', 'Approved', 'E002', 'E001', 'Center', '1', 'Low',
   @t90, @t90, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'metro', '', '1', '1'),
  ('C-3-1406', 1, 'Port handles record cargo', 'PORT-CARGO',
   'The port handled a record cargo volume this month.', 'Approved', 'E002', 'E002', 'Center', '3', 'Low',
   @t90, @t90, '1', 'N', '1', '', 'N', 'N', '2', '0', 'Business', 'port', '', '1', '3');
INSERT INTO storycategories (storycode, version, category) VALUES ('C-1-1401', 1, '2'), ('C-1-1402', 1, '2');
INSERT INTO storylog (storycode, centercode, description) VALUES
  ('C-1-1401', '1', CONCAT('-> Priya  Nair Create story', CHAR(13), CHAR(10), '-> Priya  Nair Submit story', CHAR(13), CHAR(10)));
INSERT INTO storycomments (storycode, version, description) VALUES
  ('C-1-1401', 1, 'Check the date with the engineer');
INSERT INTO storyassignment (centercode, sno, assignedby, assigneddate) VALUES ('1', 1401, 'E001', @t90);
INSERT INTO storyassignmentdetails (storycode, assignedto, versioncode, blocked, comments, duedate, inchargepriority, sno) VALUES
  ('C-1-1403', 'E002', 1, 'N', '', NOW() + INTERVAL 2 HOUR, 'Low', 1401);
INSERT INTO wordcount (storycode, wordcount) VALUES ('C-1-1401', 12), ('C-1-1402', 9), ('C-1-1403', 9), ('C-1-1404', 8), ('C-1-1405', 9);
INSERT INTO sendmessage (fromuser, touser, message, tdate) VALUES
  ('Anil  Mehta', 'Priya  Nair', CONCAT('Anil  Mehta (09:10): Please file the flyover story', CHAR(13), CHAR(10)), DATE_FORMAT(CURDATE(), '%Y/%m/%d'));
INSERT INTO tbl_newslist (heading, start_date, enddate, deskcode, empcode, langcode, category, subcategory, centercode, status, refrencecode) VALUES
  ('Flyover work to finish by June~The new flyover', NOW(), NOW() + INTERVAL 1 DAY, '1', 'E001', '3', '', '', '1', 'New', '');
INSERT INTO communicationinfo (storycode, version, centerby, centerto, publicationto, updated, deskby, deskto, filepath, heading, languagecode, publicationby, sendby, storydate) VALUES
  ('C-1-1401', 2, '1', '3', '1', 'Y', '1', '', '', '', '1', '1', 'E001', @t60);

-- story desk of the main window (continued)
-- C-1-9605 is transferred to the National desk, C-1-9606 (the desk in-charge's own, My Basket)
-- marked pending, C-1-9607 (submitted) rejected from For Approval, C-1-9608 (rejected) recovered
-- from the Rejected Basket, C-1-9609 made private and public again.
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-9605', 1, 'Zoo adds two white tigers', 'ZOO-TIGERS',
   'The city zoo received two white tigers from the national park.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'zoo', '', '1', '1', NULL),
  ('C-1-9606', 1, 'Editors meet on election coverage', 'ELECTION-PLAN',
   'The desk will plan the election coverage on Friday.',
   'New', 'E001', 'E001', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'election', '', '1', '1', NULL),
  ('C-1-9607', 1, 'Hospital opens new cancer ward', 'CANCER-WARD',
   'The district hospital opened a 40-bed cancer ward.',
   'Submit', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'hospital', '', '1', '1', NULL),
  ('C-1-9608', 1, 'Old fort walls to be repaired', 'FORT-WALLS',
   'The archaeology department will repair the old fort walls.',
   'Reject', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'fort', '', '1', '1', NULL),
  ('C-1-9609', 1, 'Court reserves verdict in land case', 'LAND-CASE',
   'The high court reserved its verdict in the land acquisition case.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'court', '', '1', '1', NULL);
-- For Approval (submitted copy of the desk) and Rejected Basket tabs of the desk in-charge.
INSERT INTO permissioncavar (applicable_to, shortname, cavarname, priorty) VALUES
  ('1', 'For_App', 'For Approval', 8),
  ('1', 'Rej_bas', 'Rejected Basket', 9);
INSERT INTO master_queries (name, applicable_to, query) VALUES ('For_App', '1', CONCAT(@cols, '
where ', @today, ' and storyinfo.deskcode=''#$Desk$#'' and storyinfo.publicationcode=''#$publicationcode$#''
 and storyinfo.status=''Submit'''));
INSERT INTO master_queries (name, applicable_to, query)
  SELECT 'Rej_bas', '1', REPLACE(query, 'storyinfo.status=''Submit''', 'storyinfo.status=''Reject''') FROM master_queries
  WHERE name = 'For_App' AND applicable_to = '1';
-- View > Language: captions by the caption now shown (1 = Hindi, 2 = English).
INSERT INTO controlcaption (languageid, controlname, text) VALUES
  ('1', 'File', 'फ़ाइल'), ('1', 'View', 'देखें'),
  ('2', 'फ़ाइल', 'File'), ('2', 'देखें', 'View');
-- Column widths of the two tabs (Heading, Time, StoryCode, Author, Category, Status, Version shown).
INSERT INTO gridprep (employeecode, cavar, colsizes) VALUES
  ('default', 'For_App', '40,0,0,0,0,0,0,0,330,50,85,110,0,0,0,0,90,0,70,35,0,0,0,0'),
  ('default', 'Rej_bas', '40,0,0,0,0,0,0,0,330,50,85,110,0,0,0,0,90,0,70,35,0,0,0,0');
-- C-1-9610: taken by the desk in-charge himself (grid menu > Selfassign).
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-9610', 1, 'Power cut in north zone tomorrow', 'POWER-CUT',
   'Power supply to the north zone will be cut from 10 am to 2 pm for repairs.',
   'New', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'Y', 'N', '2', '0', 'City', 'power', '', '1', '1', NULL);

-- pages (page manager, page preview, full previews, ad plan)
-- The desk in-charge has the Page Preview basket (Options menu item, opens the page manager;
-- it also shows the "Page Progress" button). The page manager's date is the day after the news day:
-- its thumbnails are the previews of the day before (the news day), its full preview (double-click)
-- reads the previews of the date itself, and the ad dummies are for the date.
-- Preview paths are relative to the program folder (server folder); the images are not in git
-- (the tests make them).
INSERT INTO permissioncavar (applicable_to, shortname, cavarname, priorty) VALUES
  ('1', 'Page_prev', 'Page Preview', 10);
INSERT INTO pagepreview (pageno, editioncode, previewdate, previewimagepath) VALUES
  (1, '1', DATE(@day) + INTERVAL 10 HOUR, 'server/GALVEVO/PAGES/CTY01.jpg'),
  (2, '1', DATE(@day) + INTERVAL 11 HOUR, 'server/GALVEVO/PAGES/CTY02.jpg'),
  (1, '1', DATE(@day) + INTERVAL 1 DAY + INTERVAL 10 HOUR, 'server/GALVEVO/PAGES/CTY01.jpg'),
  (2, '1', DATE(@day) + INTERVAL 1 DAY + INTERVAL 11 HOUR, 'server/GALVEVO/PAGES/CTY02.jpg');
-- Page 1 is out (green); page 2 is taken up on machine MAC-07 and still under process.
INSERT INTO tbl_pageout (editioncode, empcode, filename, pagedate, pageno) VALUES
  ('1', 'E001', 'CTY01.eps', DATE(@day) + INTERVAL 12 HOUR, '1');
INSERT INTO pagerelease (pageno, eduorsupcode, employeecode, machine, pagedate, pagestarttime, userid) VALUES
  (1, '1', 'E001', 'MAC-03', DATE(@day), DATE(@day) + INTERVAL 9 HOUR, 'E001'),
  (2, '1', 'E002', 'MAC-07', DATE(@day), DATE(@day) + INTERVAL 10 HOUR, 'E002');
-- Ad dummies of the City Edition (short name CTY) for tomorrow: page 1 released in version 2 with
-- one ad image (Mixed), page 2 received only (Editorial).
INSERT INTO ad_ppi_info_multiple (status, pagedate, editionname, pageno, pagetitle, receivetime, releasedby, releasetime, version) VALUES
  ('Received', DATE(@day) + INTERVAL 1 DAY, 'CTY', '1', 'Front Page', DATE(@day) + INTERVAL 8 HOUR, NULL, NULL, 1),
  ('Released', DATE(@day) + INTERVAL 1 DAY, 'CTY', '1', 'Front Page', DATE(@day) + INTERVAL 9 HOUR, 'Anil Mehta', DATE(@day) + INTERVAL 13 HOUR, 2),
  ('Received', DATE(@day) + INTERVAL 1 DAY, 'CTY', '2', 'City', DATE(@day) + INTERVAL 8 HOUR, NULL, NULL, 1);
INSERT INTO ad_ppi_info_image_multiple (editionname, pagedate, pageno, version) VALUES
  ('CTY', DATE(@day) + INTERVAL 1 DAY, '1', 2);
INSERT INTO ad_edit_comparison (ad_space, editing_space, editioncode, page_date, pageno) VALUES
  ('40', '60', 'CTY', DATE(@day) + INTERVAL 1 DAY, '1');

-- main window (more rows)
-- C-1-9611 (submitted, For Approval) is pulled back with "Pull Story"; C-1-9612 (deleted) is
-- recovered with "Recover". The desk in-charge's bureau right ('Ta') lists North Bureau in the tree.
INSERT INTO storyinfo (storycode, version, heading, slug, story, status, author, owner, source, sourcecode,
                       priority, storydate, tdate, languagecode, assigned, deskcode, styfile, newstory, textfile,
                       cols, depth, category, keywords, comments, publicationcode, centercode, wire_id) VALUES
  ('C-1-9611', 1, 'Rail overbridge opens to traffic', 'RAIL-BRIDGE',
   'The rail overbridge at the east gate opened to traffic on Monday.',
   'Submit', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'Y', '1', '', 'N', 'N', '2', '0', 'City', 'bridge', '', '1', '1', NULL),
  ('C-1-9612', 1, 'School bus fares go up', 'BUS-FARES',
   'School bus operators raised fares by ten per cent.',
   'Delete', 'E002', 'E002', 'Center', '1', 'Low', @t60, @t60, '1', 'N', '1', '', 'N', 'N', '2', '0', 'City', 'fares', '', '1', '1', NULL);
INSERT INTO userpermissions (employeecode, permissioncode, criteria) VALUES ('E001', 'Ta', '2');

-- pictures (more rows)
-- A desk of the South Printing Centre: "Send To Other Center" sends a photo to it. The library
-- photo is also in photolibrary (the library's update and delete work on that table).
INSERT INTO desks (deskcode, centercode, publicationcode, deskincharge, description, default_desk) VALUES
  ('7', '3', '1', 'E001', 'South Desk', 'N');
INSERT INTO photolibrary (filepath, caption, category, events, filename, keywords, personality, place) VALUES
  ('\\127.0.0.1\LIBRARY\PHOTOS\2019\LIGHTHOUSE_01.JPG', 'The old lighthouse at dusk', 'City', 'Heritage walk',
   'LIGHTHOUSE_01.JPG', 'lighthouse, heritage', '', 'Harbour');
