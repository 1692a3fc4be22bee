-- The site's database: items (info), admin logins and the lookup tables of insertdate.aspx's dropdowns.
CREATE DATABASE siteadmin CHARACTER SET utf8mb4;
USE siteadmin;

CREATE TABLE info (
  id INT PRIMARY KEY,
  name VARCHAR(100),
  class VARCHAR(50),
  grade VARCHAR(50),
  branch VARCHAR(50),
  state VARCHAR(50),
  place VARCHAR(100),
  buydate DATE,
  regdate DATETIME,
  master VARCHAR(50),
  imgurl VARCHAR(200),
  teacher VARCHAR(50),
  content TEXT
);

-- passwd is the SHA1 of the password in upper-case hex; the seeded admin's password is admin.
CREATE TABLE adminlogin (user VARCHAR(50) PRIMARY KEY, passwd VARCHAR(40));
INSERT INTO adminlogin VALUES ('admin', 'D033E22AE348AEB5660FC2140AEC35850C4DA997');

CREATE TABLE class (name VARCHAR(50) PRIMARY KEY);
INSERT INTO class VALUES ('计算机'), ('仪器'), ('家具');
CREATE TABLE branch (name VARCHAR(50) PRIMARY KEY);
INSERT INTO branch VALUES ('计算机系'), ('物理系'), ('化学系');
CREATE TABLE grade (name VARCHAR(50) PRIMARY KEY);
INSERT INTO grade VALUES ('一级'), ('二级'), ('三级');
CREATE TABLE master (name VARCHAR(50) PRIMARY KEY);
INSERT INTO master VALUES ('张老师'), ('李老师'), ('王老师');
