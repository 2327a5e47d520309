-- Databases read by 天气后报 (toolsdb.Weather_after) and 1688广告法 (`01tools`.adver), and the
-- read-only user their connection strings name.
CREATE DATABASE IF NOT EXISTS toolsdb CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `01tools` CHARACTER SET utf8mb4;

-- 天气后报 reads the columns by position; 年月 is what its WHERE filters and the export leaves out.
CREATE TABLE IF NOT EXISTS toolsdb.Weather_after (
    日期 DATE NOT NULL,
    省份 VARCHAR(20) NOT NULL,
    城市 VARCHAR(40) NOT NULL,
    白天天气状况 VARCHAR(20),
    晚间天气状况 VARCHAR(20),
    最高温度 INT,
    最低温度 INT,
    白天风向 VARCHAR(20),
    白天风力 VARCHAR(20),
    晚间风向 VARCHAR(20),
    晚间风力 VARCHAR(20),
    年月 VARCHAR(10) NOT NULL,
    KEY (省份, 年月)
);

-- 1688广告法 reads the banned word from the second column.
CREATE TABLE IF NOT EXISTS `01tools`.adver (
    id INT AUTO_INCREMENT PRIMARY KEY,
    word VARCHAR(50) NOT NULL
);

CREATE USER IF NOT EXISTS 'guest'@'%' IDENTIFIED BY 'YOUR_PASSWORD';
GRANT SELECT ON toolsdb.* TO 'guest'@'%';
GRANT SELECT ON `01tools`.* TO 'guest'@'%';
