<?php
// SynoNor-Verbindungsskript: leert den Cache-Ordner (cache/) eines Shops vor 4.1 und antwortet "success".
$ordner = dirname(dirname(dirname(dirname(__DIR__)))) . '/cache';
$eintraege = new RecursiveIteratorIterator(new RecursiveDirectoryIterator($ordner, FilesystemIterator::SKIP_DOTS), RecursiveIteratorIterator::CHILD_FIRST);
foreach ($eintraege as $eintrag) {
    if ($eintrag->getFilename() !== '.htaccess') {
        $eintrag->isDir() ? @rmdir($eintrag->getPathname()) : @unlink($eintrag->getPathname());
    }
}
echo 'success';
