-- Stand-in for the shop's MySQL database (Shopware 5): the tables and columns that SynoNor reads
-- and writes, with a little seed data. Loaded into MariaDB by scripts/servers.sh.
SET NAMES utf8mb4;
SET sql_mode = '';

CREATE TABLE s_core_shops (id INT AUTO_INCREMENT PRIMARY KEY, main_id INT NULL, name VARCHAR(255) NOT NULL DEFAULT '',
  host VARCHAR(255) NULL, base_path VARCHAR(255) NULL, secure INT(1) NOT NULL DEFAULT 0, `default` INT(1) NOT NULL DEFAULT 0, active INT(1) NOT NULL DEFAULT 1);
CREATE TABLE s_core_auth (id INT AUTO_INCREMENT PRIMARY KEY, roleID INT NOT NULL DEFAULT 1, username VARCHAR(255) NOT NULL,
  password VARCHAR(255) NOT NULL DEFAULT '', encoder VARCHAR(255) NOT NULL DEFAULT 'bcrypt', apiKey VARCHAR(40) NULL,
  localeID INT NOT NULL DEFAULT 1, sessionID VARCHAR(128) NULL, lastlogin DATETIME NULL, name VARCHAR(255) NOT NULL DEFAULT '',
  email VARCHAR(120) NOT NULL DEFAULT '', active INT(1) NOT NULL DEFAULT 0, failedlogins INT NOT NULL DEFAULT 0,
  lockeduntil DATETIME NULL, extended_editor INT(1) NOT NULL DEFAULT 0, disabled_cache INT(1) NOT NULL DEFAULT 0, UNIQUE KEY username (username));
CREATE TABLE s_core_tax (id INT AUTO_INCREMENT PRIMARY KEY, tax DECIMAL(10,2) NOT NULL, description VARCHAR(255) NOT NULL DEFAULT '');
CREATE TABLE s_core_customergroups (id INT AUTO_INCREMENT PRIMARY KEY, groupkey VARCHAR(5) NOT NULL, description VARCHAR(30) NOT NULL,
  tax INT(1) NOT NULL DEFAULT 1, taxinput INT(1) NOT NULL DEFAULT 1, mode INT NOT NULL DEFAULT 0, discount DOUBLE NOT NULL DEFAULT 0,
  minimumorder DOUBLE NOT NULL DEFAULT 0, minimumordersurcharge DOUBLE NOT NULL DEFAULT 0, UNIQUE KEY groupkey (groupkey));
CREATE TABLE s_core_units (id INT AUTO_INCREMENT PRIMARY KEY, unit VARCHAR(255) NOT NULL DEFAULT '', description VARCHAR(255) NOT NULL DEFAULT '');
CREATE TABLE s_core_pricegroups (id INT AUTO_INCREMENT PRIMARY KEY, description VARCHAR(30) NOT NULL);

CREATE TABLE s_articles_supplier (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(100) NOT NULL, img VARCHAR(100) NOT NULL DEFAULT '',
  link VARCHAR(100) NOT NULL DEFAULT '', description LONGTEXT NULL, meta_title VARCHAR(255) NULL, meta_description VARCHAR(255) NULL,
  meta_keywords VARCHAR(255) NULL, changed DATETIME NULL, UNIQUE KEY name (name));
CREATE TABLE s_articles (id INT AUTO_INCREMENT PRIMARY KEY, supplierID INT NULL, name VARCHAR(255) NOT NULL DEFAULT '',
  description MEDIUMTEXT NULL, description_long MEDIUMTEXT NULL, shippingtime VARCHAR(11) NULL, datum DATE NULL,
  active INT(1) NOT NULL DEFAULT 0, taxID INT NULL, pseudosales INT NOT NULL DEFAULT 0, topseller INT(1) NOT NULL DEFAULT 0,
  metaTitle VARCHAR(255) NULL, keywords VARCHAR(255) NULL, changetime DATETIME NULL, pricegroupID INT NULL,
  pricegroupActive INT(1) NOT NULL DEFAULT 0, filtergroupID INT NULL, laststock INT(1) NOT NULL DEFAULT 0,
  crossbundlelook INT(1) NOT NULL DEFAULT 0, notification INT(1) NOT NULL DEFAULT 0, template VARCHAR(255) NOT NULL DEFAULT '',
  mode INT NOT NULL DEFAULT 0, main_detail_id INT NULL, available_from DATETIME NULL, available_to DATETIME NULL,
  configurator_set_id INT NULL, KEY main_detail_id (main_detail_id));
CREATE TABLE s_articles_details (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NOT NULL DEFAULT 0, ordernumber VARCHAR(255) NOT NULL,
  suppliernumber VARCHAR(255) NULL, kind INT(1) NOT NULL DEFAULT 0, additionaltext VARCHAR(255) NULL, sales INT NOT NULL DEFAULT 0,
  active INT NOT NULL DEFAULT 0, instock INT NULL, stockmin INT NULL, laststock INT(1) NOT NULL DEFAULT 0, weight DECIMAL(10,3) NULL,
  position INT NOT NULL DEFAULT 0, width DECIMAL(10,3) NULL, height DECIMAL(10,3) NULL, length DECIMAL(10,3) NULL, ean VARCHAR(255) NULL,
  unitID INT NULL, purchasesteps INT NULL, maxpurchase INT NULL, minpurchase INT NOT NULL DEFAULT 1, purchaseunit DECIMAL(11,4) NULL,
  referenceunit DECIMAL(10,3) NULL, packunit VARCHAR(255) NULL, releasedate DATE NULL, shippingfree INT(1) NOT NULL DEFAULT 0,
  shippingtime VARCHAR(11) NULL, purchaseprice DOUBLE NOT NULL DEFAULT 0, impressions INT NOT NULL DEFAULT 0,
  UNIQUE KEY ordernumber (ordernumber), KEY articleID (articleID));
CREATE TABLE s_articles_attributes (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NULL, articledetailsID INT NULL,
  attr1 VARCHAR(500) NULL, attr2 VARCHAR(500) NULL, attr3 VARCHAR(500) NULL, attr4 VARCHAR(500) NULL, attr5 VARCHAR(500) NULL,
  attr6 VARCHAR(500) NULL, attr7 VARCHAR(500) NULL, attr8 VARCHAR(500) NULL, attr9 VARCHAR(500) NULL, attr10 VARCHAR(500) NULL,
  attr11 VARCHAR(500) NULL, attr12 VARCHAR(500) NULL, attr13 VARCHAR(500) NULL, attr14 VARCHAR(500) NULL, attr15 VARCHAR(500) NULL,
  attr16 VARCHAR(500) NULL, attr17 VARCHAR(500) NULL, attr18 VARCHAR(500) NULL, attr19 VARCHAR(500) NULL, attr20 VARCHAR(500) NULL,
  UNIQUE KEY articledetailsID (articledetailsID));
CREATE TABLE s_articles_prices (id INT AUTO_INCREMENT PRIMARY KEY, pricegroup VARCHAR(30) NOT NULL, `from` INT NOT NULL,
  `to` VARCHAR(30) NOT NULL, articleID INT NOT NULL DEFAULT 0, articledetailsID INT NOT NULL DEFAULT 0, price DOUBLE NOT NULL DEFAULT 0,
  pseudoprice DOUBLE NULL, baseprice DOUBLE NULL, percent DECIMAL(10,2) NULL, KEY articledetailsID (articledetailsID));
CREATE TABLE s_articles_relationships (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NOT NULL, relatedarticle VARCHAR(30) NOT NULL,
  UNIQUE KEY relation (articleID, relatedarticle));
CREATE TABLE s_articles_downloads (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NOT NULL, description TEXT NOT NULL,
  filename VARCHAR(255) NOT NULL, size DOUBLE NOT NULL DEFAULT 0);
CREATE TABLE s_articles_categories (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NOT NULL, categoryID INT NOT NULL,
  UNIQUE KEY articleID (articleID, categoryID));
CREATE TABLE s_articles_categories_ro (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NOT NULL, categoryID INT NOT NULL,
  parentCategoryID INT NOT NULL, UNIQUE KEY articleID (articleID, categoryID, parentCategoryID));
CREATE TABLE s_articles_categories_seo (id INT AUTO_INCREMENT PRIMARY KEY, shop_id INT NOT NULL DEFAULT 1, article_id INT NOT NULL,
  category_id INT NOT NULL);

CREATE TABLE s_categories (id INT AUTO_INCREMENT PRIMARY KEY, parent INT NULL, path VARCHAR(255) NULL, description VARCHAR(255) NOT NULL,
  position INT NULL DEFAULT 0, `left` INT NOT NULL DEFAULT 0, `right` INT NOT NULL DEFAULT 0, level INT NOT NULL DEFAULT 0,
  added DATETIME NOT NULL, changed DATETIME NOT NULL, metakeywords MEDIUMTEXT NULL, metadescription MEDIUMTEXT NULL,
  cmsheadline VARCHAR(255) NULL, cmstext MEDIUMTEXT NULL, template VARCHAR(255) NULL, active INT NOT NULL DEFAULT 1,
  blog INT NOT NULL DEFAULT 0, external VARCHAR(255) NULL, hidefilter INT NOT NULL DEFAULT 0, hidetop INT NOT NULL DEFAULT 0,
  mediaID INT NULL, product_box_layout VARCHAR(50) NULL, meta_title VARCHAR(255) NULL, stream_id INT NULL,
  hide_sortings INT(1) NOT NULL DEFAULT 0, sorting_ids VARCHAR(255) NULL, facet_ids VARCHAR(255) NULL, KEY parent (parent));
CREATE TABLE s_categories_attributes (id INT AUTO_INCREMENT PRIMARY KEY, categoryID INT NULL, attribute1 VARCHAR(255) NULL,
  UNIQUE KEY categoryID (categoryID));

CREATE TABLE s_media_album (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(50) NOT NULL, parentID INT NULL, position INT NOT NULL DEFAULT 0);
CREATE TABLE s_media_album_settings (id INT AUTO_INCREMENT PRIMARY KEY, albumID INT NOT NULL, create_thumbnails INT NOT NULL DEFAULT 0,
  thumbnail_size TEXT NOT NULL, icon VARCHAR(50) NOT NULL DEFAULT '', thumbnail_high_dpi INT(1) NULL DEFAULT 0,
  thumbnail_quality INT NULL DEFAULT 90, thumbnail_high_dpi_quality INT NULL DEFAULT 70, UNIQUE KEY albumID (albumID));
CREATE TABLE s_media (id INT AUTO_INCREMENT PRIMARY KEY, albumID INT NOT NULL, name VARCHAR(255) NOT NULL, description TEXT NULL,
  path VARCHAR(255) NOT NULL, type VARCHAR(50) NOT NULL, extension VARCHAR(20) NOT NULL, file_size INT UNSIGNED NOT NULL DEFAULT 0,
  width INT NULL, height INT NULL, userID INT NOT NULL DEFAULT 0, created DATE NOT NULL, KEY path (path));
CREATE TABLE s_articles_img (id INT AUTO_INCREMENT PRIMARY KEY, articleID INT NULL, img VARCHAR(100) NULL, main INT NOT NULL DEFAULT 0,
  description VARCHAR(255) NOT NULL DEFAULT '', position INT NOT NULL DEFAULT 0, width INT NOT NULL DEFAULT 0, height INT NOT NULL DEFAULT 0,
  relations MEDIUMTEXT NOT NULL, extension VARCHAR(255) NOT NULL DEFAULT '', parent_id INT NULL, article_detail_id INT NULL,
  media_id INT NULL, KEY articleID (articleID));
CREATE TABLE s_article_img_mappings (id INT AUTO_INCREMENT PRIMARY KEY, image_id INT NOT NULL);
CREATE TABLE s_article_img_mapping_rules (id INT AUTO_INCREMENT PRIMARY KEY, mapping_id INT NOT NULL, option_id INT NOT NULL);

CREATE TABLE s_article_configurator_sets (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(255) NOT NULL, public INT(1) NOT NULL DEFAULT 0,
  type INT NOT NULL DEFAULT 0, UNIQUE KEY name (name));
CREATE TABLE s_article_configurator_groups (id INT AUTO_INCREMENT PRIMARY KEY, name VARCHAR(255) NOT NULL, description TEXT NULL,
  position INT NOT NULL DEFAULT 0, UNIQUE KEY name (name));
CREATE TABLE s_article_configurator_options (id INT AUTO_INCREMENT PRIMARY KEY, group_id INT NULL, name VARCHAR(255) NOT NULL,
  position INT NULL DEFAULT 0, media_id INT NULL, UNIQUE KEY group_id (group_id, name));
CREATE TABLE s_article_configurator_set_group_relations (set_id INT NOT NULL, group_id INT NOT NULL, PRIMARY KEY (set_id, group_id));
CREATE TABLE s_article_configurator_set_option_relations (set_id INT NOT NULL, option_id INT NOT NULL, PRIMARY KEY (set_id, option_id));
CREATE TABLE s_article_configurator_option_relations (id INT AUTO_INCREMENT PRIMARY KEY, article_id INT NOT NULL, option_id INT NOT NULL,
  UNIQUE KEY article_id (article_id, option_id));

CREATE TABLE s_articles_supplier_attributes (id INT AUTO_INCREMENT PRIMARY KEY, supplierID INT NULL);
CREATE TABLE s_emarketing_banners (id INT AUTO_INCREMENT PRIMARY KEY, description VARCHAR(60) NOT NULL DEFAULT '');

-- Not Shopware: tables of other programs that SynoNor's maintenance functions clean up.
CREATE TABLE scswflex (id INT AUTO_INCREMENT PRIMARY KEY, swaid INT NULL, swadid INT NULL);
CREATE TABLE CS_SC6 (CSID VARCHAR(50) NOT NULL PRIMARY KEY, Bezeichnung VARCHAR(255) NULL);

INSERT INTO s_core_shops (id, main_id, name, host, base_path, `default`) VALUES (1, NULL, 'Hauptshop', '127.0.0.1', '', 1);
INSERT INTO s_core_tax (id, tax, description) VALUES (1, 19.00, '19%'), (4, 7.00, '7 %');
INSERT INTO s_core_customergroups (id, groupkey, description) VALUES (1, 'EK', 'Shopkunden'), (2, 'H', 'Händler');
INSERT INTO s_core_units (id, unit, description) VALUES (1, 'l', 'Liter'), (2, 'g', 'Gramm'), (9, 'Stck.', 'Stück');
INSERT INTO s_core_pricegroups (id, description) VALUES (1, 'Standard');
INSERT INTO s_categories (id, parent, path, description, position, `left`, `right`, level, added, changed, active)
  VALUES (1, NULL, NULL, 'Root', 0, 1, 4, 0, NOW(), NOW(), 1), (3, 1, '|1|', 'Deutsch', 0, 2, 3, 1, NOW(), NOW(), 1);
INSERT INTO s_media_album (id, name, position) VALUES (-1, 'Artikel', 2), (-6, 'Sonstiges', 7), (-12, 'Hersteller', 12);
INSERT INTO s_media_album_settings (albumID, create_thumbnails, thumbnail_size, thumbnail_high_dpi)
  VALUES (-1, 1, '200x200;600x600;1280x1280', 0), (-6, 0, '', 0), (-12, 1, '140x140', 0);
INSERT INTO s_core_auth (id, roleID, username, password, encoder, apiKey, name, email, active)
  VALUES (1, 1, 'AllerexAPI', '', 'bcrypt', 'SynoNorApiKey0123456789abcdefghijklmnop', 'SynoNor API', 'api@localhost', 1);
