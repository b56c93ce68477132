-- The site's database in SQLite's SQL, with a few seed rows. The start script and the tests make
-- App_Data/mercedesbenz.db from it.
CREATE TABLE cars (ID INTEGER PRIMARY KEY, model TEXT, production_year TEXT, body_type TEXT, price INTEGER, features TEXT, official_site_link TEXT, car_picture TEXT, michelin_stars INTEGER, addedby TEXT);
CREATE TABLE comments (ID INTEGER PRIMARY KEY, author TEXT, title TEXT, commentbody TEXT, cars_fk_id INTEGER);
CREATE TABLE tags (ID INTEGER PRIMARY KEY, tagname TEXT);
CREATE TABLE cartags (ID INTEGER PRIMARY KEY, car_fk_id INTEGER, tag_fk_id INTEGER);
CREATE TABLE userlikes (ID INTEGER PRIMARY KEY, carid INTEGER, reader TEXT);
CREATE TABLE userratingcars (ID INTEGER PRIMARY KEY, rating INTEGER, rater TEXT, carid INTEGER);
CREATE TABLE Events (ID INTEGER PRIMARY KEY, eventname TEXT, venue TEXT, cars_to_use TEXT, event_planner TEXT, date_and_time DATETIME);
CREATE TABLE Userprofile (dinerid TEXT PRIMARY KEY, firstname TEXT, lastname TEXT, gender TEXT, dateofbirth DATETIME, portrait TEXT);
CREATE TABLE userpictures (ID INTEGER PRIMARY KEY, pictures TEXT, dinerid TEXT, uploaddate DATETIME);
CREATE TABLE picturecomments (ID INTEGER PRIMARY KEY, comment TEXT, pictureid INTEGER, dinerid TEXT);

INSERT INTO Userprofile VALUES ('amara', 'Amara', 'Okafor', 'Female', '1990-04-12 00:00:00', 'carpictures/placeholder.png');
INSERT INTO Userprofile VALUES ('kofi', 'Kofi', 'Mensah', 'Male', '1985-09-30 00:00:00', 'carpictures/placeholder.png');

INSERT INTO cars VALUES (1, 'C-Class Sedan', '2019', 'Sedan', 41500, 'Turbo four, nine-speed automatic', 'https://www.example.com/c-class', 'carpictures/placeholder.png', 1, 'amara');
INSERT INTO cars VALUES (2, 'GLE SUV', '2021', 'SUV', 56000, 'Mild hybrid, third row', 'https://www.example.com/gle', 'carpictures/placeholder.png', 2, 'kofi');
INSERT INTO cars VALUES (3, 'SL Roadster', '2022', 'Convertible', 93000, 'Soft top, V8', 'https://www.example.com/sl', 'carpictures/placeholder.png', 3, 'kofi');

INSERT INTO tags VALUES (1, 'family');
INSERT INTO tags VALUES (2, 'sport');
INSERT INTO tags VALUES (3, 'luxury');
INSERT INTO cartags (car_fk_id, tag_fk_id) VALUES (1, 1), (2, 1), (3, 2), (3, 3);

INSERT INTO comments (author, title, commentbody, cars_fk_id) VALUES ('kofi', 'Smooth ride', 'Quiet and comfortable on long trips.', 1);

INSERT INTO userpictures (pictures, dinerid, uploaddate) VALUES ('carpictures/placeholder.png', 'amara', '2026-11-02 00:00:00');
INSERT INTO picturecomments (comment, pictureid, dinerid) VALUES ('Lovely colour', 1, 'kofi');

INSERT INTO Events (eventname, venue, cars_to_use, event_planner, date_and_time) VALUES ('Winter rally', 'Lakeside track', 'GLE SUV', 'amara', '2026-12-24 00:00:00');
INSERT INTO Events (eventname, venue, cars_to_use, event_planner, date_and_time) VALUES ('Evening drive', 'Old town', 'SL Roadster', 'kofi', '2026-12-24 18:30:00');
