CREATE TABLE tblNews (
    NewsID integer PRIMARY KEY,
    NewsDate datetime NOT NULL,
    Heading text NOT NULL,
    Detail text NOT NULL,
    NewsImage text
);
INSERT INTO tblNews (NewsID, NewsDate, Heading, Detail, NewsImage) VALUES
    (1, '2026-03-03 00:00:00', 'Parks & Gardens open for spring', '<b>All parks</b> open from 8 a.m.', 'parks.jpg'),
    (2, '2026-11-20 00:00:00', 'Library hours change', 'The library now closes at <i>6 p.m.</i>', ''),
    (3, '2026-12-01 00:00:00', 'Winter market opens', 'Stalls on the square until 24 December.', NULL);
