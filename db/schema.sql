-- Galvevo database schema for MariaDB 10.11.
-- Tables, view and functions used by the SQL in src/. Server settings it expects
-- are in db/my.cnf (lower_case_table_names=1, sql_mode without STRICT, utf8mb4).
-- Column order matters where the program inserts without a column list or reads
-- "select *" by position: storyinfo, photoinfo, photoinfo_agency, media, gridprep,
-- multitakeassignment, storycategories, wordcount, logtrack, bannedword, desks,
-- slot_master. Keep it when editing.

CREATE DATABASE IF NOT EXISTS galvevo CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
USE galvevo;
SET NAMES utf8mb4;
SET SESSION sql_mode = 'MSSQL,NO_BACKSLASH_ESCAPES';

CREATE TABLE `ad_edit_comparison` (
  `ad_space` varchar(255),
  `editing_space` varchar(255),
  `editioncode` varchar(255),
  `page_date` datetime,
  `pageno` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `ad_ppi_info_image_multiple` (
  `editionname` varchar(255),
  `pagedate` datetime,
  `pageno` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `ad_ppi_info_multiple` (
  `status` varchar(255),
  `pagedate` datetime,
  `editionname` varchar(255),
  `pageno` varchar(255),
  `pagetitle` varchar(255),
  `receivetime` datetime,
  `releasedby` varchar(255),
  `releasetime` datetime,
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `agency` (
  `agencycode` varchar(255),
  `centercode` varchar(255),
  `description` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `agencycategory` (
  `deskcode` varchar(255),
  `filecode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `approvedstory` (
  `storycode` varchar(255),
  `version` int,
  `assignedby` varchar(255),
  `author` varchar(255),
  `deskcode` varchar(255),
  `filename` text,
  `heading` text,
  `publicationcode` varchar(255),
  `tdate` datetime DEFAULT CURRENT_TIMESTAMP
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `archivecurtab` (
  `storycode` varchar(255),
  `empcode` varchar(255),
  `empname` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `assignment` (
  `login_name` varchar(255),
  `msgtype` varchar(255),
  `scount` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `bannedword` (
  `word` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `category` (
  `description` text,
  `categorycode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `centers` (
  `centercode` varchar(255),
  `description` text,
  `parentcentercode` varchar(255),
  `isprintingcenter` int,
  `storycount` int,
  KEY `ix_centers_centercode` (`centercode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `centerstorycodes` (
  `deskcode` varchar(255),
  `centercode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `communicationinfo` (
  `storycode` varchar(255),
  `version` int,
  `centerby` varchar(255),
  `centerto` varchar(255),
  `publicationto` varchar(255),
  `updated` varchar(255),
  `deskby` varchar(255),
  `deskto` varchar(255),
  `filepath` text,
  `heading` text,
  `languagecode` varchar(255),
  `publicationby` varchar(255),
  `sendby` varchar(255),
  `storydate` datetime DEFAULT CURRENT_TIMESTAMP,
  KEY `ix_communicationinfo_storycode` (`storycode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `communicationphotoinfo` (
  `centerby` varchar(255),
  `centerto` varchar(255),
  `deskby` varchar(255),
  `deskto` varchar(255),
  `filepath` text,
  `languagecode` varchar(255),
  `publicationby` varchar(255),
  `publicationto` varchar(255),
  `sendby` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `controlcaption` (
  `languageid` varchar(255),
  `controlname` varchar(255),
  `text` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `desks` (
  `deskcode` varchar(255),
  `centercode` varchar(255),
  `publicationcode` varchar(255),
  `deskincharge` varchar(255),
  `description` text,
  `default_desk` varchar(255),
  KEY `ix_desks_deskcode` (`deskcode`),
  KEY `ix_desks_centercode_publicationcode` (`centercode`, `publicationcode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `durationcount` (
  `storycode` varchar(255),
  `headingduration` varchar(255),
  `storyduration` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `editionpages` (
  `editioncode` varchar(255),
  `isdefault` varchar(255),
  `pagecode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `editions` (
  `description` text,
  `centercode` varchar(255),
  `publicationcode` varchar(255),
  `defaultpagecode` varchar(255),
  `editioncode` varchar(255),
  `edshortname` varchar(255),
  `edsupcode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `employee` (
  `employeecode` varchar(255),
  `usercode` varchar(255),
  `password` varchar(255),
  `firstname` varchar(255),
  `middlename` varchar(255),
  `lastname` varchar(255),
  `displayname` varchar(255),
  `designationcode` varchar(255),
  `deskcode` varchar(255),
  `centercode` varchar(255),
  `groupcode` varchar(255),
  `publicationcode` varchar(255),
  `mobile` varchar(255),
  `email` varchar(255),
  KEY `ix_employee_employeecode` (`employeecode`),
  KEY `ix_employee_usercode` (`usercode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `employeepermission` (
  `employeecode` varchar(255),
  `assign_permission` varchar(255),
  `transfer_permission` varchar(255),
  `delete_permission` varchar(255),
  `pending_permission` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `employeework` (
  `storycode` varchar(255),
  `empcode` varchar(255),
  KEY `ix_employeework_storycode` (`storycode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `galvevostylesheet` (
  `activeflag` varchar(255),
  `publicationcode` varchar(255),
  `priority` varchar(255),
  `stylesheet` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `gridprep` (
  `employeecode` varchar(255),
  `cavar` varchar(255),
  `colsizes` longtext,
  KEY `ix_gridprep_employeecode_cavar` (`employeecode`, `cavar`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `language` (
  `languagecode` varchar(255),
  `description` text,
  `fontname` varchar(255),
  `fontsize` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `logininfo` (
  `employeecode` varchar(255),
  `noofmin` int,
  `timein` datetime,
  `timeout` datetime
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `logtrack` (
  `login_name` varchar(255),
  `ipadd` varchar(255),
  KEY `ix_logtrack_login_name` (`login_name`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `logtrack_new` (
  `employeecode` varchar(255),
  `ipadd` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `master_queries` (
  `name` varchar(255),
  `applicable_to` varchar(255),
  `query` longtext,
  KEY `ix_master_queries_name_applicable_to` (`name`, `applicable_to`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `media` (
  `filename` text,
  `filepath` text,
  `employeename` varchar(255),
  `imgname` varchar(255),
  `status` varchar(255),
  `version` int,
  `flag` varchar(255),
  `source` varchar(255),
  `sourcecode` varchar(255),
  `mediadate` datetime DEFAULT CURRENT_TIMESTAMP,
  `deskcode` varchar(255),
  `priority` varchar(255),
  `storycode` varchar(255),
  `description` text,
  `duration` varchar(255),
  `media_type` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `mediainfo` (
  `filepath` text,
  `bitrate` varchar(255),
  `caption` text,
  `converted` varchar(255),
  `deskcode` varchar(255),
  `fileduration` varchar(255),
  `filename` text,
  `filesize` varchar(255),
  `filetype` varchar(255),
  `format` varchar(255),
  `mediadate` datetime DEFAULT CURRENT_TIMESTAMP,
  `photographer` varchar(255),
  `screenrate` varchar(255),
  `source` varchar(255),
  `sourcecode` varchar(255),
  `status` varchar(255),
  `thumbpath` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `mediarelease` (
  `filepath` text,
  `employeecode` varchar(255),
  `status` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `mediastatusinfo` (
  `nextstatus` varchar(255),
  `prioryty` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `multitakeassignment` (
  `stcodemain` varchar(255),
  `assignedby` varchar(255),
  `tdate` datetime DEFAULT CURRENT_TIMESTAMP,
  `stcodes` longtext,
  KEY `ix_multitakeassignment_stcodemain` (`stcodemain`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `pagecodes` (
  `pagecode` varchar(255),
  `noofpages` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `pagepreview` (
  `pageno` int,
  `editioncode` varchar(255),
  `previewdate` datetime,
  `previewimagepath` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `pagerelease` (
  `pageno` int,
  `eduorsupcode` varchar(255),
  `employeecode` varchar(255),
  `machine` varchar(255),
  `pagedate` datetime,
  `pagestarttime` datetime,
  `userid` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `permissioncavar` (
  `applicable_to` varchar(255),
  `shortname` varchar(255),
  `cavarname` varchar(255),
  `priorty` int,
  KEY `ix_permissioncavar_applicable_to` (`applicable_to`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photocategory` (
  `description` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photographer` (
  `employeename` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photoinfo` (
  `photocode` int,
  `filepath` text,
  `caption` text,
  `filesize` varchar(255),
  `format` varchar(255),
  `deskcode` varchar(255),
  `subject` text,
  `photographer` varchar(255),
  `comments` text,
  `photodate` datetime DEFAULT CURRENT_TIMESTAMP,
  `employeecode` varchar(255),
  `referenceinfo` text,
  `ismultiplecenter` varchar(255),
  `source` varchar(255),
  `sourcecode` varchar(255),
  `keywords` text,
  `converted` varchar(255),
  `caption_writer` varchar(255),
  `headline` text,
  `special_instructions` text,
  `category` varchar(255),
  `urgency` varchar(255),
  `byline` varchar(255),
  `byline_title` varchar(255),
  `credit` varchar(255),
  `object_name` varchar(255),
  `date_created` varchar(255),
  `city` varchar(255),
  `province_state` varchar(255),
  `country_name` varchar(255),
  `copyright_notice` varchar(255),
  `image_url` text,
  `supplement_category` varchar(255),
  `toscanner` varchar(255),
  `photoopen` varchar(255),
  `col` varchar(255),
  `scanned` varchar(255),
  `parentdeskcode` varchar(255),
  `languagecode` varchar(255),
  `place` varchar(255),
  `event` varchar(255),
  `personality` varchar(255),
  `copyright` varchar(255),
  `resolution` varchar(255),
  `publication` varchar(255),
  `centercode` varchar(255),
  `agencypath` text,
  `publicationcode` varchar(255) INVISIBLE,
  KEY `ix_photoinfo_filepath` (`filepath`(191)),
  KEY `ix_photoinfo_photodate` (`photodate`),
  KEY `ix_photoinfo_deskcode` (`deskcode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photoinfo_agency` (
  `photocode` int,
  `filepath` text,
  `caption` text,
  `filesize` varchar(255),
  `format` varchar(255),
  `deskcode` varchar(255),
  `subject` text,
  `photographer` varchar(255),
  `comments` text,
  `photodate` datetime,
  `employeecode` varchar(255),
  `referenceinfo` text,
  `ismultiplecenter` varchar(255),
  `source` varchar(255),
  `sourcecode` varchar(255),
  `keywords` text,
  `converted` varchar(255),
  `caption_writer` varchar(255),
  `headline` text,
  `special_instructions` text,
  `category` varchar(255),
  `urgency` varchar(255),
  `byline` varchar(255),
  `byline_title` varchar(255),
  `credit` varchar(255),
  `object_name` varchar(255),
  `date_created` varchar(255),
  `city` varchar(255),
  `province_state` varchar(255),
  `country_name` varchar(255),
  `copyright_notice` varchar(255),
  `image_url` text,
  `supplement_category` varchar(255),
  `toscanner` varchar(255),
  `photoopen` varchar(255),
  `col` varchar(255),
  `scanned` varchar(255),
  `parentdeskcode` varchar(255),
  `languagecode` varchar(255),
  `place` varchar(255),
  `event` varchar(255),
  `personality` varchar(255),
  `copyright` varchar(255),
  `resolution` varchar(255),
  KEY `ix_photoinfo_agency_filepath` (`filepath`(191)),
  KEY `ix_photoinfo_agency_photodate` (`photodate`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photolibrary` (
  `filepath` text,
  `archivedate` datetime,
  `caption` text,
  `category` varchar(255),
  `events` varchar(255),
  `filename` text,
  `keywords` text,
  `personality` varchar(255),
  `photodate` datetime,
  `place` varchar(255),
  `subcategory` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photolog` (
  `filepath` text,
  `description` longtext,
  KEY `ix_photolog_filepath` (`filepath`(191))
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `photoversion` (
  `photopath` text,
  `version` int,
  `action_by` varchar(255),
  `caption` text,
  `changetime` datetime DEFAULT CURRENT_TIMESTAMP,
  `languagecode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `picturestatusinfo` (
  `nextstatus` varchar(255),
  `prioryty` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `publication` (
  `id` varchar(255),
  `publication` varchar(255),
  `agencylanguages` varchar(255),
  `desks` varchar(255),
  `languagecode` varchar(255),
  `magazine_workflow` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `quarkcomposingright` (
  `cperson` varchar(255),
  `edutitle` varchar(255),
  `edorsupcode` varchar(255),
  `pageno` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `reject_story` (
  `is_hardcopy_sent` varchar(255),
  `storycode` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `runorder_info` (
  `program_id` varchar(255),
  `refrence_id` varchar(255),
  `content_format` varchar(255),
  `description` text,
  `flag` varchar(255),
  `plan_duration` varchar(255),
  `runorder_date` datetime,
  `status` varchar(255),
  `video_id` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `savesearch` (
  `empcode` varchar(255),
  `application` varchar(255),
  `deskcode` varchar(255),
  `searchrefrence` text,
  `serchcategory` varchar(255),
  `serchstring` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `sendmessage` (
  `fromuser` varchar(255),
  `tdate` varchar(255),
  `touser` varchar(255),
  `message` longtext
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `slot_master` (
  `slot_description` varchar(255),
  `slot_id` int NOT NULL AUTO_INCREMENT,
  `slot_duration` varchar(255),
  `slot_starttime` datetime,
  `slot_endtime` datetime,
  PRIMARY KEY (`slot_id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `slug_managment` (
  `deskcode` varchar(255),
  `gdate` datetime,
  `slug_title` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storyassignment` (
  `centercode` varchar(255),
  `sno` int,
  `assignedby` varchar(255),
  `assigneddate` datetime DEFAULT CURRENT_TIMESTAMP,
  KEY `ix_storyassignment_sno` (`sno`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storyassignmentdetails` (
  `storycode` varchar(255),
  `assignedto` varchar(255),
  `versioncode` int,
  `blocked` varchar(255),
  `comments` text,
  `duedate` datetime,
  `inchargepriority` varchar(255),
  `sno` int,
  KEY `ix_storyassignmentdetails_storycode` (`storycode`),
  KEY `ix_storyassignmentdetails_sno` (`sno`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storycategories` (
  `storycode` varchar(255),
  `version` int,
  `category` varchar(255),
  KEY `ix_storycategories_storycode_version` (`storycode`, `version`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storycomments` (
  `storycode` varchar(255),
  `version` int,
  `description` text,
  KEY `ix_storycomments_storycode` (`storycode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storyheight` (
  `storycode` varchar(255),
  `storyheight` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storyinfo` (
  `storycode` varchar(255),
  `heading` text,
  `comments` text,
  `keywords` text,
  `source` varchar(255),
  `referenceinfo` text,
  `status` varchar(255),
  `version` int,
  `multiplecenters` varchar(255),
  `published` varchar(255),
  `author` varchar(255),
  `owner` varchar(255),
  `filepath` text,
  `dateintended` datetime,
  `priority` varchar(255),
  `sourcecode` varchar(255),
  `storydate` datetime DEFAULT CURRENT_TIMESTAMP,
  `story` longtext,
  `languagecode` varchar(255),
  `assigned` varchar(255),
  `deskcode` varchar(255),
  `deskpriority` varchar(255),
  `styfile` longtext,
  `newstory` varchar(255),
  `textfile` varchar(255),
  `tdate` datetime DEFAULT CURRENT_TIMESTAMP,
  `slug` text,
  `cols` varchar(255),
  `depth` varchar(255),
  `ispressrelease` varchar(255),
  `no_of_story` varchar(255),
  `marker` varchar(255),
  `archivestorycode` varchar(255),
  `transferstorycode` varchar(255),
  `pickedby` varchar(255),
  `mergecoode` varchar(255),
  `category` varchar(255),
  `publicationcode` varchar(255),
  `manual_filename` text,
  `article_type` varchar(255),
  `email_reference` text,
  `reference_filename` text,
  `mail_to` text,
  `action_takenby` varchar(255),
  `is_reference` varchar(255),
  `is_accepted` varchar(255),
  `is_hardcopy` varchar(255),
  `page_acquired` varchar(255),
  `article_reference_number` varchar(255),
  `acknowledgement_sent` varchar(255),
  `proofreadby` varchar(255),
  `original_author` varchar(255),
  `wire_id` varchar(255),
  `centercode` varchar(255),
  `assignedfilename` text,
  KEY `ix_storyinfo_storycode_version` (`storycode`, `version`),
  KEY `ix_storyinfo_storydate` (`storydate`),
  KEY `ix_storyinfo_deskcode_status` (`deskcode`, `status`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storylenght` (
  `storycode` varchar(255),
  `storylenght` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storylog` (
  `storycode` varchar(255),
  `centercode` varchar(255),
  `description` longtext,
  `storydate` datetime DEFAULT CURRENT_TIMESTAMP
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storypageassignmentdetails` (
  `storycode` varchar(255),
  `edsupcode` varchar(255),
  `flow` varchar(255),
  `pageno` varchar(255),
  `eduadd` varchar(255),
  `grouptitle` varchar(255),
  `priority` varchar(255),
  `storyflowtime` datetime,
  `versioncode` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storypictures` (
  `path` text,
  `storycode` varchar(255),
  `processimagepath` text,
  `scan` varchar(255),
  `deskcode` varchar(255),
  `caption` text,
  `col` varchar(255),
  `currentdate` datetime DEFAULT CURRENT_TIMESTAMP,
  `date_created` varchar(255),
  `format` varchar(255),
  `headline` text,
  `image_height` varchar(255),
  `image_width` varchar(255),
  `imagecaption` text,
  `iscolor` varchar(255),
  `mergepicture` varchar(255),
  `no` int,
  `object_name` varchar(255),
  `parentdeskcode` varchar(255),
  `position` varchar(255),
  `semiimagepath` text,
  `urgency` varchar(255),
  `version` int,
  KEY `ix_storypictures_storycode` (`storycode`),
  KEY `ix_storypictures_path` (`path`(191))
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storypull` (
  `centercode` varchar(255),
  `deskcode` varchar(255),
  `publicationcode` varchar(255),
  `pulledby` varchar(255),
  `sno` int,
  `storycode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storysubcategories` (
  `storycode` varchar(255),
  `subcategory` varchar(255),
  `version` int,
  KEY `ix_storysubcategories_storycode_version` (`storycode`, `version`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storytake` (
  `storycode` varchar(255),
  `sdate` datetime,
  `take` varchar(255),
  `takecode` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storytransfer` (
  `storycode` varchar(255),
  `fromdeskcode` varchar(255),
  `todeskcode` varchar(255),
  `transferdate` datetime,
  `transferredby` varchar(255),
  `transferstorycode` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `storytransferpub` (
  `frompublication` varchar(255),
  `storycode` varchar(255),
  `version` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `subcategory` (
  `description` text,
  `categorycode` varchar(255),
  `subcategorycode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_asset_general_details` (
  `asset_physical_location_path` text,
  `asset_type_unique_id` varchar(255),
  `asset_category_name` varchar(255),
  `asset_event` varchar(255),
  `asset_filename` varchar(255),
  `asset_headline` varchar(255),
  `asset_keywords` varchar(255),
  `asset_place` varchar(255),
  `asset_photodate` datetime
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_autocorrect_word` (
  `word` text,
  `correctedword` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_center` (
  `description` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_dic` (
  `word` text,
  `comment` text,
  `gender` text,
  `hindi` text,
  `meaning` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_newslist` (
  `category` varchar(255),
  `centercode` varchar(255),
  `deskcode` varchar(255),
  `empcode` varchar(255),
  `enddate` datetime,
  `heading` text,
  `langcode` varchar(255),
  `refrencecode` varchar(255),
  `start_date` datetime,
  `status` varchar(255),
  `subcategory` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_pageout` (
  `editioncode` varchar(255),
  `empcode` varchar(255),
  `filename` text,
  `pagedate` datetime,
  `pageno` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_ques` (
  `empcode` varchar(255),
  `question` text,
  `comment` text,
  `q_flag` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_rightword` (
  `centerid` varchar(255),
  `rightword_id` varchar(255),
  `word` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_social_media` (
  `empcode` varchar(255),
  `heading` text,
  `send_date` datetime,
  `send_text` longtext,
  `send_type` varchar(255),
  `status` varchar(255),
  `storycode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_uni_referredword` (
  `centercode` varchar(255),
  `word` text,
  `referredword` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_word` (
  `word` text,
  `wordid` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tbl_wordadd_log` (
  `empcode` varchar(255),
  `typeofmodification` varchar(255),
  `word` text
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `tempstoryassignment` (
  `storycode` varchar(255),
  `versioncode` int
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `todaysdesk` (
  `employeecode` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `user_preference` (
  `employeecode` varchar(255),
  `def_font_name` varchar(255),
  `defkeybord` varchar(255),
  `font_size` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `userpermissions` (
  `employeecode` varchar(255),
  `permissioncode` varchar(255),
  `criteria` longtext,
  KEY `ix_userpermissions_employeecode_permissioncode` (`employeecode`, `permissioncode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `videoinfo` (
  `videocode` varchar(255),
  `videoduration` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `wirecategory` (
  `category` varchar(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE `wordcount` (
  `storycode` varchar(255),
  `wordcount` int,
  KEY `ix_wordcount_storycode` (`storycode`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- storyinfo2 is read only where the program runs with gdata=False.
CREATE OR REPLACE VIEW storyinfo2 AS
  SELECT storycode, version, heading, slug, story FROM storyinfo;

-- ---------------------------------------------------------------------------
-- Functions called from the program's SQL.
-- ---------------------------------------------------------------------------
DELIMITER //

-- Highest version of a story (0 when it has none).
CREATE OR REPLACE FUNCTION getmaxversion(p_storycode VARCHAR(255)) RETURNS INT
  READS SQL DATA
  RETURN (SELECT IFNULL(MAX(version), 0) FROM storyinfo WHERE storycode = p_storycode) //

-- Highest comment version of a story (0 when it has none); the caller adds 1.
CREATE OR REPLACE FUNCTION getmaxcommnetversion(p_storycode VARCHAR(255)) RETURNS INT
  READS SQL DATA
  RETURN (SELECT IFNULL(MAX(version), 0) FROM storycomments WHERE storycode = p_storycode) //

-- 'Yes' when the employee is logged in (has a logtrack row), else 'No'.
CREATE OR REPLACE FUNCTION logincheck(p_employeecode VARCHAR(255)) RETURNS VARCHAR(3)
  READS SQL DATA
  RETURN IF(EXISTS(SELECT 1 FROM logtrack WHERE login_name = p_employeecode), 'Yes', 'No') //

-- Workflow state of a picture: New, Assigned (sent to scanner), Scanned, or
-- Attached (linked to a story). Callers read the first word.
CREATE OR REPLACE FUNCTION getphotohead(p_filepath TEXT, p_from VARCHAR(50), p_to VARCHAR(50), p_center VARCHAR(255)) RETURNS VARCHAR(255)
  READS SQL DATA
BEGIN
  DECLARE v_toscanner VARCHAR(255) DEFAULT NULL;
  DECLARE v_scanned VARCHAR(255) DEFAULT NULL;
  SELECT toscanner, scanned INTO v_toscanner, v_scanned FROM photoinfo WHERE filepath = p_filepath LIMIT 1;
  IF EXISTS (SELECT 1 FROM storypictures WHERE path = p_filepath AND IFNULL(storycode, '') <> '') THEN
    RETURN 'Attached';
  ELSEIF IFNULL(v_toscanner, '') = '1' AND IFNULL(v_scanned, '') = '1' THEN
    RETURN 'Scanned';
  ELSEIF IFNULL(v_toscanner, '') = '1' THEN
    RETURN 'Assigned';
  END IF;
  RETURN 'New';
END //

-- State of an agency picture for a centre: 'Pulled' once copied into photoinfo
-- (photoinfo.agencypath holds the agency file path), else 'New'.
CREATE OR REPLACE FUNCTION getagencyphotostatus_mono(p_filepath TEXT, p_center VARCHAR(255), p_pub VARCHAR(255), p_from VARCHAR(50), p_to VARCHAR(50)) RETURNS VARCHAR(255)
  READS SQL DATA
  RETURN IF(EXISTS(SELECT 1 FROM photoinfo WHERE agencypath = p_filepath AND centercode = p_center), 'Pulled', 'New') //

-- T-SQL and Oracle built-ins that MariaDB lacks (isnull(a,b) cannot be
-- provided this way: the query converter turns it into ifnull).
CREATE OR REPLACE FUNCTION getdate() RETURNS DATETIME NOT DETERMINISTIC NO SQL
  RETURN NOW() //
CREATE OR REPLACE FUNCTION charindex(p_find TEXT, p_in TEXT) RETURNS INT DETERMINISTIC NO SQL
  RETURN LOCATE(p_find, p_in) //
CREATE OR REPLACE FUNCTION len(p_s TEXT) RETURNS INT DETERMINISTIC NO SQL
  RETURN CHAR_LENGTH(TRIM(TRAILING ' ' FROM p_s)) //
-- to_date(text, format): dd-Mon-yyyy or mm/dd/yyyy; anything else gives NOW().
CREATE OR REPLACE FUNCTION to_date(p_s VARCHAR(100), p_fmt VARCHAR(100)) RETURNS DATETIME NOT DETERMINISTIC NO SQL
BEGIN
  IF p_s REGEXP '^[0-9]{1,2}-[A-Za-z]{3}-[0-9]{4}' THEN RETURN STR_TO_DATE(p_s, '%d-%b-%Y %h:%i:%s'); END IF;
  IF p_s REGEXP '^[0-9]{1,2}/[0-9]{1,2}/[0-9]{4}' THEN RETURN STR_TO_DATE(p_s, '%m/%d/%Y'); END IF;
  RETURN NOW();
END //

DELIMITER ;

-- ---------------------------------------------------------------------------
-- dbo.fn(...) in the T-SQL strings means database dbo, function fn in
-- MariaDB. These wrappers forward to the functions above (database galvevo).
-- ---------------------------------------------------------------------------
CREATE DATABASE IF NOT EXISTS dbo CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
DELIMITER //
CREATE OR REPLACE FUNCTION dbo.getmaxversion(p_storycode VARCHAR(255)) RETURNS INT READS SQL DATA
  RETURN galvevo.getmaxversion(p_storycode) //
CREATE OR REPLACE FUNCTION dbo.logincheck(p_employeecode VARCHAR(255)) RETURNS VARCHAR(3) READS SQL DATA
  RETURN galvevo.logincheck(p_employeecode) //
CREATE OR REPLACE FUNCTION dbo.getphotohead(p_filepath TEXT, p_from VARCHAR(50), p_to VARCHAR(50), p_center VARCHAR(255)) RETURNS VARCHAR(255) READS SQL DATA
  RETURN galvevo.getphotohead(p_filepath, p_from, p_to, p_center) //
CREATE OR REPLACE FUNCTION dbo.getagencyphotostatus_mono(p_filepath TEXT, p_center VARCHAR(255), p_pub VARCHAR(255), p_from VARCHAR(50), p_to VARCHAR(50)) RETURNS VARCHAR(255) READS SQL DATA
  RETURN galvevo.getagencyphotostatus_mono(p_filepath, p_center, p_pub, p_from, p_to) //
DELIMITER ;
USE galvevo;
