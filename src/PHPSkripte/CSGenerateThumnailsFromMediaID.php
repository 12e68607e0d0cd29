<?php
// SynoNor: Frontend-Controller (engine/Shopware/Controllers/Frontend/, ab 5.6 in frontend.xml registriert).
// Aufruf: {Shop}/CSGenerateThumnailsFromMediaID?mediaId=<s_media.id>&albumId=<Album> mit der Anmeldung des
// API-Benutzers (Basic oder Digest, Kennwort = apiKey); erzeugt die Thumbnails des Mediums in den Größen seines
// Albums und antwortet "success".
class Shopware_Controllers_Frontend_CSGenerateThumnailsFromMediaID extends Enlight_Controller_Action
{
    public function indexAction()
    {
        $this->Front()->Plugins()->ViewRenderer()->setNoRender();
        if (!$this->angemeldet()) {
            $this->Response()->setHttpResponseCode(401);
            $this->Response()->setHeader('WWW-Authenticate', 'Digest realm="SynoNor", qop="auth", nonce="' . md5(uniqid('', true)) . '"');
            $this->Response()->setHeader('WWW-Authenticate', 'Basic realm="SynoNor"');
            echo 'Anmeldung fehlgeschlagen';
            return;
        }
        $media = $this->get('models')->getRepository('Shopware\Models\Media\Media')->find((int)$this->Request()->getParam('mediaId'));
        if ($media === null) {
            echo 'Medium nicht gefunden';
            return;
        }
        $this->get('thumbnail_manager')->createMediaThumbnail($media, array(), true);
        echo 'success';
    }

    private function angemeldet()
    {
        $apiKey = function ($benutzer) {
            return (string)$this->get('db')->fetchOne('SELECT apiKey FROM s_core_auth WHERE username = ? AND active = 1', array($benutzer));
        };
        $request = $this->Request();
        $benutzer = $request->getServer('PHP_AUTH_USER');
        if ($benutzer !== null) {
            $schluessel = $apiKey($benutzer);
            return $schluessel !== '' && hash_equals($schluessel, (string)$request->getServer('PHP_AUTH_PW'));
        }
        $digest = (string)$request->getServer('PHP_AUTH_DIGEST');
        if (!preg_match_all('/(\w+)="?([^",]+)"?/', $digest, $teile, PREG_SET_ORDER)) {
            return false;
        }
        $d = array();
        foreach ($teile as $t) {
            $d[$t[1]] = $t[2];
        }
        if (!isset($d['username'], $d['realm'], $d['nonce'], $d['uri'], $d['response'], $d['nc'], $d['cnonce'], $d['qop']) || $d['realm'] !== 'SynoNor') {
            return false;
        }
        $schluessel = $apiKey($d['username']);
        $ha1 = md5($d['username'] . ':' . $d['realm'] . ':' . $schluessel);
        $ha2 = md5($request->getMethod() . ':' . $d['uri']);
        return $schluessel !== '' && hash_equals(md5($ha1 . ':' . $d['nonce'] . ':' . $d['nc'] . ':' . $d['cnonce'] . ':' . $d['qop'] . ':' . $ha2), $d['response']);
    }
}
