<?php
// SynoNor-Verbindungsskript (liegt in engine/connectors/synonor/<Krypto-Ordner>/): gibt die Shopware-Version aus (ab 5.6).
$shopRoot = dirname(__DIR__, 4);
require $shopRoot . '/autoload.php';
$kernel = new \Shopware\Kernel('production', false);
$kernel->boot();
echo $kernel->getContainer()->getParameter('shopware.release.version');
