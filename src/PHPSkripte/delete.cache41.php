<?php
// SynoNor-Verbindungsskript: leert die Cache-Ordner eines Shops ab 4.1 (cache/ und var/cache/) und antwortet "success".
$shopRoot = dirname(dirname(dirname(dirname(__DIR__))));
foreach (array($shopRoot . '/cache', $shopRoot . '/var/cache') as $ordner) {
    if (!is_dir($ordner)) {
        continue;
    }
    $eintraege = new RecursiveIteratorIterator(new RecursiveDirectoryIterator($ordner, FilesystemIterator::SKIP_DOTS), RecursiveIteratorIterator::CHILD_FIRST);
    foreach ($eintraege as $eintrag) {
        if ($eintrag->getFilename() === '.htaccess') {
            continue;
        }
        $eintrag->isDir() ? @rmdir($eintrag->getPathname()) : @unlink($eintrag->getPathname());
    }
}
echo 'success';
