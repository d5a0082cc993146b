-- The program's tables, as the literal SQL on its jobs' paths names them. Unqualified names live in the
-- default database dbo; the question tables live in DB_CREATOR. Loaded by db/start.sh; only creates
-- what is missing.

-- Sign-in and users (UserMasterClass, LoginForm)
CREATE TABLE IF NOT EXISTS dbo.tblUserMaster (
  UserID INT NOT NULL PRIMARY KEY,
  UserName VARCHAR(100) NOT NULL,
  Password VARCHAR(100) NOT NULL,
  CreatedAt VARCHAR(50)
);
CREATE TABLE IF NOT EXISTS dbo.tblVisitStatus (
  UserID INT
);
CREATE TABLE IF NOT EXISTS dbo.tmpUserLog (
  UserID VARCHAR(20),
  LoginName VARCHAR(100),
  LoginDateTime DATETIME
);

-- Practice attempts and the performance chart (QuestionBankCreationClass)
CREATE TABLE IF NOT EXISTS DB_CREATOR.QUESTIONATTEMPT (
  QUEATTEMPTID INT NOT NULL PRIMARY KEY,
  USERID INT NOT NULL,
  QUESTIONID INT NOT NULL,
  ANSWER VARCHAR(20),
  ENTRYTIME VARCHAR(50)
);

-- Lessons (LessonMasterClass: Database.tLessons and its f* columns, inserted by position)
CREATE TABLE IF NOT EXISTS dbo.Lessons (
  LessonID INT NOT NULL PRIMARY KEY,
  LessonName VARCHAR(200) NOT NULL,
  DisplayOrder INT,
  SubjectID INT,
  UserID INT,
  UpdatedAt VARCHAR(50)
);

-- Multiple-choice questions (QuestionBankCreationClass)
CREATE TABLE IF NOT EXISTS DB_CREATOR.MULTIPLECHOICEQUESTION (
  QUESTIONID INT NOT NULL PRIMARY KEY,
  LESSONID INT,
  UNIVERSITYEXAMID INT,
  QUESTION TEXT,
  QUESTIONLanguageID INT,
  ANSWERA TEXT,
  ANSWERALanguageID INT,
  ANSWERB TEXT,
  ANSWERBLanguageID INT,
  ANSWERC TEXT,
  ANSWERCLanguageID INT,
  ANSWERD TEXT,
  ANSWERDLanguageID INT,
  CORRECTANSWER VARCHAR(10),
  REMARK TEXT,
  REMARKLanguageID INT,
  DifficultyLevel INT,
  VERIFICATIONSTATUS INT DEFAULT 0,
  VerificationStatusDescritpion TEXT,
  UserID INT,
  ENTEREDBY INT,
  ENTRYDATE DATE,
  ENTRYTIME VARCHAR(50)
);

-- Masters the question count tree and the question bank read
CREATE TABLE IF NOT EXISTS dbo.UniversityMaster (
  UniversityID INT NOT NULL PRIMARY KEY,
  UniversityName VARCHAR(200),
  UpdatedBy VARCHAR(20),
  UpdationDate VARCHAR(50),
  UpdationTime VARCHAR(50),
  Status VARCHAR(10)
);
CREATE TABLE IF NOT EXISTS dbo.Courses (
  ID INT NOT NULL PRIMARY KEY,
  Name VARCHAR(200),
  UniversityID INT
);
CREATE TABLE IF NOT EXISTS dbo.Subjects (
  ID INT NOT NULL PRIMARY KEY,
  Name VARCHAR(200),
  CourseID INT,
  owner VARCHAR(20),
  lastupdatedby VARCHAR(20),
  lastupdated VARCHAR(50)
);

-- SMTP settings (EmailSMTPServerSettingClass)
CREATE TABLE IF NOT EXISTS dbo.SMTPServerSettings (
  SMTPServerSettingsID INT NOT NULL PRIMARY KEY,
  SMTPServer VARCHAR(200),
  SMTPPort VARCHAR(10),
  SMTPUserName VARCHAR(200),
  SMTPPassword VARCHAR(200),
  EnableSSL INT,
  DefaultAccount INT,
  iUserID INT,
  SysTime VARCHAR(50)
);

-- Practice and verification settings (SettingsClass), one row written by each module's default
CREATE TABLE IF NOT EXISTS dbo.setting (
  UserID INT,
  AutoCheckCorrectAnswer INT,
  ShowStatus VARCHAR(100),
  LearningLessionsIDList TEXT,
  ShowQuestions INT
);

-- Bookmarks (BookmarkClass, positional insert)
CREATE TABLE IF NOT EXISTS dbo.Bookmark_Table (
  BookmarkID INT NOT NULL PRIMARY KEY,
  ModuleName VARCHAR(50),
  BookmarkName VARCHAR(200),
  AboutBookmark TEXT,
  MarkedQuestionID INT,
  UserID INT,
  BookmarkedDate VARCHAR(50)
);

-- The other question tables (QuestionBankCreationClass; the descriptive questions live in the table its
-- select and delete name)
CREATE TABLE IF NOT EXISTS DB_CREATOR.TRUEFALSEQUESTION (
  QUESTIONID INT NOT NULL PRIMARY KEY, QUESTION TEXT, QUESTIONLanguageID INT, CORRECTANSWER VARCHAR(50),
  REMARK TEXT, REMARKLanguageID INT, LESSONID INT, DifficultyLevel INT, UNIVERSITYEXAMID INT,
  ENTEREDBY VARCHAR(20), ENTRYDATE DATE, ENTRYTIME VARCHAR(50)
);
CREATE TABLE IF NOT EXISTS DB_CREATOR.FILLINTHEBLANKSQUESTION (
  QUESTIONID INT NOT NULL PRIMARY KEY, QUESTION TEXT, QUESTIONLanguageID INT, BLANKANSWER TEXT, BLANKANSWERLanguageID INT,
  REMARK TEXT, REMARKLanguageID INT, LESSONID INT, DifficultyLevel INT, UNIVERSITYEXAMID INT,
  ENTEREDBY VARCHAR(20), ENTRYDATE DATE, ENTRYTIME VARCHAR(50)
);
CREATE TABLE IF NOT EXISTS DB_CREATOR.MATCHINGCOLUMNSQUESTION (
  QUESTIONID INT NOT NULL PRIMARY KEY, QUESTION TEXT, QUESTIONLanguageID INT, MATCHINGANSWER TEXT, MATCHINGANSWERLanguageID INT,
  REMARK TEXT, REMARKLanguageID INT, LESSONID INT, DifficultyLevel INT, UNIVERSITYEXAMID INT,
  ENTEREDBY VARCHAR(20), ENTRYDATE DATE, ENTRYTIME VARCHAR(50)
);
CREATE TABLE IF NOT EXISTS DB_CREATOR.DONOTEXISTINDATABASE (
  QUESTIONID INT NOT NULL PRIMARY KEY, QUESTION TEXT, QUESTIONLanguageID INT, DESCRIPTIVEANSWER TEXT, DESCRIPTIVEANSWERLanguageID INT,
  REMARK TEXT, REMARKLanguageID INT, LESSONID INT, DifficultyLevel INT, UNIVERSITYEXAMID INT,
  ENTEREDBY VARCHAR(20), ENTRYDATE DATE, ENTRYTIME VARCHAR(50)
);

-- Lists the question bank form reads (LanguageMasterClass, DifficultyLevelMasterClass)
CREATE TABLE IF NOT EXISTS dbo.tblLanguageMaster (
  LanguageID INT NOT NULL PRIMARY KEY,
  LanguageName VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS dbo.DifficultyLevels (
  DifficultyLevelID INT NOT NULL PRIMARY KEY,
  DifficultyLevel VARCHAR(100)
);

-- The local tables the online upload and download forms read and write
CREATE TABLE IF NOT EXISTS dbo.Questions (
  QuestionIndex INT NOT NULL PRIMARY KEY, QuestionDomainName TEXT, LectureDocument TEXT,
  QuestionDomainPartition1 TEXT, QuestionDomainPartition2 TEXT, QuestionDomainPartition3 TEXT, QuestionDomainPartition4 TEXT,
  Option1 TEXT, Option2 TEXT, Option3 TEXT, Option4 TEXT, Option5 TEXT, QuizContext TEXT, QuizAnswer TEXT,
  RecordedDate VARCHAR(50), RecordSemesterString VARCHAR(50), DefaultRecordType VARCHAR(50), ReadHits VARCHAR(20),
  QASolution TEXT, QASolutionURL TEXT, RecordSource TEXT, QuestionImageURL TEXT, QuestionTags TEXT, Flag INT
);
CREATE TABLE IF NOT EXISTS dbo.online_modified_questions_list_table (
  questionid INT, teacher_access_code VARCHAR(100), questiontext TEXT, answer_a TEXT, answer_b TEXT, answer_c TEXT,
  answer_d TEXT, answer_e TEXT, answer_f TEXT, answer_g TEXT, answer_h TEXT, answer_i TEXT, answerstatus VARCHAR(20),
  correct_answer VARCHAR(20), details_note TEXT, link TEXT, photoname TEXT, qtype VARCHAR(50), board VARCHAR(100),
  chapter VARCHAR(100), standard VARCHAR(50), toughness VARCHAR(50), year VARCHAR(10)
);
