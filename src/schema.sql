create table if not exists icitemcate (
  catecode varchar(20) not null primary key,
  catedesc varchar(100)
);

create table if not exists icitembrands (
  brandcode varchar(20) not null primary key,
  branddesc varchar(100)
);

create table if not exists icitems (
  itemcode varchar(30) not null primary key,
  itemdesc varchar(200),
  pkngunit varchar(20),
  brandcode varchar(20),
  catecode varchar(20),
  iscancel int
);
