<?php
// SynoNor-Verbindungsskript (liegt in engine/connectors/synonor/<Krypto-Ordner>/): gibt die Shopware-Version aus (4.x bis 5.5).
$shopRoot = dirname(dirname(dirname(dirname(__DIR__))));
require $shopRoot . '/autoload.php';
echo \Shopware::VERSION;
