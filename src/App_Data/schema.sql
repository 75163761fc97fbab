-- Schema of the site's database, src/App_Data/Phones.db (SQLite, in place of the Access database).
CREATE TABLE Phones (ID INTEGER PRIMARY KEY AUTOINCREMENT, Brand TEXT, Model_Number TEXT, Year_Make TEXT, Price TEXT,
  Picture TEXT, GSM_URL TEXT, PostCode TEXT, Description TEXT, Adding_User TEXT);
CREATE TABLE Maintenance (ID INTEGER PRIMARY KEY AUTOINCREMENT, Title TEXT, DateCreated TEXT, UserFkID TEXT);
CREATE TABLE Videos (ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoLink TEXT, VideoTitle TEXT, VideoDescription TEXT,
  DateUploaded TEXT, TimeUploaded TEXT, UsernameID TEXT);
CREATE TABLE Video_Views_Stats (ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoID INTEGER, DateViewed TEXT, TimeViewed TEXT);
CREATE TABLE Video_Likes (ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoID INTEGER, UserID TEXT);
CREATE TABLE Video_Comments (ID INTEGER PRIMARY KEY AUTOINCREMENT, CommentBody TEXT, DateUploaded TEXT,
  TimeUploaded TEXT, UserID TEXT, VideoID INTEGER);
-- How many views, and how many likes, each video has.
CREATE VIEW VideoView AS SELECT VideoID, COUNT(ID) AS CountOfID FROM Video_Views_Stats GROUP BY VideoID;
CREATE VIEW VideoLikesQuery AS SELECT VideoID, COUNT(ID) AS CountOfID FROM Video_Likes GROUP BY VideoID;
