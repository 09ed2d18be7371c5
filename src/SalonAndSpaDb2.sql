-- Schema of the salon database: the room bookings that FormOccupancyChart draws.
CREATE TABLE tblRoomOccupancy (
    RoomName TEXT NOT NULL,
    ClientName TEXT NOT NULL,
    UserName TEXT NOT NULL,
    StartTime DATETIME NOT NULL,
    EndTime DATETIME NOT NULL
);
